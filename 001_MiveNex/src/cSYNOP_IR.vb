' Holds one SYNOP observation as a set of group objects plus scalar measurements, where -99999
' marks a value that has not been set. Values arrive in one of two ways. SetParameter dispatches
' each parameter to a property setter that pushes the value into the matching group object.
' DecodeReport walks the tokens of a text report in order and fills groups and parameters as it
' recognises them. GenerateReport reads the groups back, together with the hour held in Time, to
' build the header, section 1, an optional 222 section and the 333, 555, 66666 and 77777 sections,
' while QC_Check cross-checks the same state and returns paired Farsi and English messages; Time
' must be set before GenerateReport runs, and Option Compare Text makes this file's = and <>
' string tests case-insensitive.
Option Compare Text
Public Class cSYNOP_IR
    Implements ISYNOP_IR
#Region "_consts"
    ''' <summary>
    ''' Group property names in the order their groups are laid out in a report, with the four
    ''' _8NsChshs slots listed one by one. Nothing in this class reads the array itself.
    ''' </summary>
    Public ReadOnly GroupOrderedNames() As String = {"_iRixhVV", "_Nddff", "_00fff", "_1snTTT", "_2snTdTdTd", "_3P0P0P0P0", "_4PPPP", "_5appp", "_6RRRtR", "_7wwW1W2", "_8NhCLCMCH", _
                                                     "_333", "_1snTxTxTx", "_2snTnTnTn", "_3EsnTgTg", "_4E_prime_sss", "_5EEEiE", "_55SSS", "_J5F24F24F24F24", _
                                                     "_7R24R24R24R24", "_8NsChshs_1", "_8NsChshs_2", "_8NsChshs_3", "_8NsChshs_4", "_9snTwTwTw"}
    Public ReadOnly TimeSeries() As String = {"1111111111110000000011110", _
                                              "1111111101110100000011110", _
                                              "1111111111110011100111110", _
                                              "1111111101110000000011110", _
                                              "1111111111110000000011110", _
                                              "1111111101111000000011110", _
                                              "1111111111110000011011110", _
                                              "1111111101110000000011110"}
#End Region
    ''' <summary>
    ''' Fixed to SYNOP by both constructors and exposed read-only through Report.
    ''' </summary>
    Private _Report As ISYNOP_IR.Reports
    Private _day As Integer
    ''' <summary>
    ''' The observation hour. Code here compares it with plain integers (3, 6, 15, 18, 21) and takes
    ''' Mod 6, so the enum's numeric value is treated as the hour itself.
    ''' </summary>
    Private _time As ISYNOP_IR.Times
    ''' <summary>
    ''' Written as the fifth character of the header's date-time token, after day and hour.
    ''' DecodeReport reads it back from the same position, and SetParameter(WindSpeedUnit_iw) can
    ''' overwrite it.
    ''' </summary>
    Public iw As Integer = 1
    Private _stationCode As String
    ''' <summary>
    ''' The initializer does not run the ObservationType setter, so this default leaves _ix in
    ''' __iRixhVV untouched until the property is assigned.
    ''' </summary>
    Private _observationType As ISYNOP_IR.ObservationTypes = ISYNOP_IR.ObservationTypes.Automatic

    ''' <summary>
    ''' Every group object is created up front, so the getters never return Nothing and the encode,
    ''' decode and check code can use the groups without null tests. The setters can swap in
    ''' replacement instances.
    ''' </summary>
    Private __iRixhVV As New ISYNOP_IR.cSECTION1.ciRixhVV
    Private __Nddff As New ISYNOP_IR.cSECTION1.cNddff
    Private __00fff As New ISYNOP_IR.cSECTION1.c00fff
    Private __1snTTT As New ISYNOP_IR.cSECTION1.c1snTTT
    Private __2snTdTdTd As New ISYNOP_IR.cSECTION1.c2snTdTdTd
    Private __3P0P0P0P0 As New ISYNOP_IR.cSECTION1.c3P0P0P0P0
    Private __4PPPP As New ISYNOP_IR.cSECTION1.c4PPPP
    Private __5appp As New ISYNOP_IR.cSECTION1.c5appp
    Private __6RRRtR As New ISYNOP_IR.cSECTION1.c6RRRtR
    Private __7wwW1W2 As New ISYNOP_IR.cSECTION1.c7wwW1W2
    ''' <summary>
    ''' Holds the alternative 7 group. GenerateReport writes either this group or __7wwW1W2,
    ''' depending on the _ix value of __iRixhVV.
    ''' </summary>
    Private __7wawaWa1Wa2 As New ISYNOP_IR.cSECTION1.c7wawaWa1Wa2
    Private __8NhCLCMCH As New ISYNOP_IR.cSECTION1.c8NhCLCMCH
    Private __9GGgg As New ISYNOP_IR.cSECTION1.c9GGgg

    Private __333 As New ISYNOP_IR.cSECTION3.c333
    Private __1snTxTxTx As New ISYNOP_IR.cSECTION3.c1snTxTxTx
    Private __2snTnTnTn As New ISYNOP_IR.cSECTION3.c2snTnTnTn
    Private __3ESnTgTg As New ISYNOP_IR.cSECTION3.c3ESnTgTg
    Private __4E_prime_sss As New ISYNOP_IR.cSECTION3.c4E_prime_sss
    Private __4a3hhh As New ISYNOP_IR.cSECTION3.c4a3hhh
    Private __5EEEiE As New ISYNOP_IR.cSECTION3.c5EEEiE
    Private __55SSS As New ISYNOP_IR.cSECTION3.c55SSS
    Private __J5F24F24F24F24 As New ISYNOP_IR.cSECTION3.cJ5F24F24F24F24
    Private __7R24R24R24R24 As New ISYNOP_IR.cSECTION3.c7R24R24R24R24
    ''' <summary>
    ''' Four instances of the same group type hold the repeated cloud-layer groups. DecodeReport
    ''' fills them in order, GenerateReport writes them until the first empty one, and QC_Check
    ''' expects their _hshs values not to decrease from slot to slot.
    ''' </summary>
    Private __8NsChshs_1 As New ISYNOP_IR.cSECTION3.c8NsChshs
    Private __8NsChshs_2 As New ISYNOP_IR.cSECTION3.c8NsChshs
    Private __8NsChshs_3 As New ISYNOP_IR.cSECTION3.c8NsChshs
    Private __8NsChshs_4 As New ISYNOP_IR.cSECTION3.c8NsChshs
    Private __9snTwTwTw As New ISYNOP_IR.cSECTION3.c9snTwTwTw
    ''' <summary>
    ''' Set by DecodeReport when any token is exactly three characters long and starts with "CC",
    ''' for example "CCA".
    ''' </summary>
    Private _iscorrection As Boolean = False
    ''' <summary>
    ''' The token that follows the first token containing "SMIR", as found by DecodeReport. It stays
    ''' empty when no such token exists.
    ''' </summary>
    Private _station_id As String = ""

    ''' <summary>
    ''' Every scalar starts at the -99999 sentinel. QC_Check, GenerateReport and SetParameter test
    ''' for this exact number to mean "not set", so any new scalar has to use the same value.
    ''' </summary>
    Private _stationHeight As Single = -99999
    Private _windSpeed As Integer = -99999
    Private _windDirection As Integer = -99999
    Private _airTemperature As Single = -99999
    Private _relativeHumidity As Single = -99999
    Private _airPressure As Single = -99999
    Private _totalRadiation As Integer = -99999
    Private _precipitation_6 As Single = -99999
    Private _precipitation_24 As Single = -99999
    Private _surfaceTemperature As Single = -99999
    Private _dewPoint As Single = -99999
    Private _wetTemperature As Single = -99999
    Private _QFF As Single = -99999
    Private _evaporation As Single = -99999
    Private _minTemperature As Single = -99999
    Private _maxTemperature As Single = -99999
    Private _airPressure_1h As Single = -99999
    Private _airPressure_2h As Single = -99999
    Private _airPressure_3h As Single = -99999
    ''' <summary>
    ''' These public radiation values are written at hour 18 as one-digit-prefixed groups in section
    ''' 333. DecodeReport fills them through SetParameter when it reads that section.
    ''' </summary>
    Public Positive_Net_Radiation As Single = -99999
    Public Negative_Net_Radiation As Single = -99999
    Public Global_Solar_Radiation As Single = -99999
    Public Diffused_Solar_Radiation As Single = -99999
    Public Downward_Longwave_Radiation As Single = -99999
    Public Upward_Longwave_Radiation As Single = -99999
    Public Shortwave_Radiation As Single = -99999
    Public Net_Shortwave_Radiation As Single = -99999
    Public Direct_Solar_Radiation As Single = -99999
    ''' <summary>
    ''' The 24-hour maximum and gust wind values are used only when Time is 21, where they become
    ''' the 3 and 4 groups of section 555.
    ''' </summary>
    Public Wind_Direction_Max_24h As Single = -99999
    Public Wind_Speed_Max_24h As Single = -99999
    Public Wind_Direction_Gust_24h As Single = -99999
    Public Wind_Speed_Gust_24h As Single = -99999
    ''' <summary>
    ''' Soil temperatures by depth feed the 66666 groups, which are written at hours 3, 9 and 15.
    ''' </summary>
    Public Soil_Temp_5cm As Single = -99999
    Public Soil_Temp_10cm As Single = -99999
    Public Soil_Temp_20cm As Single = -99999
    Public Soil_Temp_30cm As Single = -99999
    Public Soil_Temp_50cm As Single = -99999
    Public Soil_Temp_100cm As Single = -99999
    ''' <summary>
    ''' Soil moisture by depth feeds the 77777 groups, which are written at the same hours as the
    ''' soil temperatures.
    ''' </summary>
    Public Soil_Moisture_5cm As Single = -99999
    Public Soil_Moisture_10cm As Single = -99999
    Public Soil_Moisture_20cm As Single = -99999
    Public Soil_Moisture_30cm As Single = -99999
    Public Soil_Moisture_50cm As Single = -99999
    Public Soil_Moisture_70cm As Single = -99999
    Public Soil_Moisture_100cm As Single = -99999
    ''' <summary>
    ''' Raw fresh-snow amount, turned into a two-character code by _get_fresh_snow when section 333
    ''' gets its 931 group.
    ''' </summary>
    Public Fresh_Snow As Single = -99999

    ''' <summary>
    ''' For each parameter, the (minimum, maximum) pair from the last SetParameter call. Nothing on
    ''' either side means no bound on that side. Both sides are Object, so comparisons against them
    ''' are late-bound.
    ''' </summary>
    Private _ranges As New Dictionary(Of SynopParameters, KeyValuePair(Of Object, Object))
    ''' <summary>
    ''' For each parameter, the raw value from the last SetParameter call, stored before any range
    ''' check, sentinel filter or rounding. An out-of-range value is therefore still recorded here
    ''' and reported by QC_Check.
    ''' </summary>
    Private _values As New Dictionary(Of SynopParameters, Object)
    ''' <summary>
    ''' When True, GenerateReport tries to add the 222 section built from Section_2.
    ''' </summary>
    Public Coastal As Boolean = False
    ''' <summary>
    ''' Holds the 222 section as plain strings, which GenerateReport copies into its output without
    ''' reformatting.
    ''' </summary>
    Public Section_2 As New CLS_Section_2
    ''' <summary>
    ''' Asks TypeDescriptor for every property of this instance and associates each property's
    ''' current value with this object as the primary. Component-model lookups on a group object can
    ''' then reach the owning report. A failure for any single property, such as one whose value is
    ''' Nothing, is swallowed so the remaining properties are still associated.
    ''' </summary>
    Sub New()
        MyBase.New()
        _Report = ISYNOP_IR.Reports.SYNOP
        For Each p As System.ComponentModel.PropertyDescriptor In System.ComponentModel.TypeDescriptor.GetProperties(Me)
            Try
                System.ComponentModel.TypeDescriptor.CreateAssociation(p.GetValue(Me), Me)
            Catch ex As Exception
            End Try
        Next
    End Sub
    ''' <summary>
    ''' Runs the same setup as the parameterless constructor and then parses the given text.
    ''' DecodeReport catches its own exceptions, so a malformed report still produces an instance
    ''' that is only partly filled.
    ''' </summary>
    Sub New(ByVal report As String)
        MyBase.New()
        _Report = ISYNOP_IR.Reports.SYNOP
        For Each p As System.ComponentModel.PropertyDescriptor In System.ComponentModel.TypeDescriptor.GetProperties(Me)
            Try
                System.ComponentModel.TypeDescriptor.CreateAssociation(p.GetValue(Me), Me)
            Catch ex As Exception
            End Try
        Next
        DecodeReport(report)
    End Sub

    Public ReadOnly Property Report() As ISYNOP_IR.Reports Implements ISYNOP_IR.Report
        Get
            Return _Report
        End Get
    End Property
    ''' <summary>
    ''' Besides storing the hour, the setter picks the _iR digit from it: a whole multiple of six
    ''' gives 1, anything else gives 4 (for example 9 Mod 6 = 3, so 4). DecodeReport assigns Time
    ''' before it reads the _iRixhVV token, so a decoded digit then replaces the one chosen here.
    ''' </summary>
    Public Property Time() As ISYNOP_IR.Times Implements ISYNOP_IR.Time
        Get
            Return _time
        End Get
        Set(ByVal value As ISYNOP_IR.Times)
            _time = value
            If _time Mod 6 = 0 Then
                '1:0664 groupRIX
                __iRixhVV._iR.Value = 1
            Else
                '4:6664 groupRIX
                __iRixhVV._iR.Value = 4
            End If
        End Set
    End Property
    Public Property Day() As Integer Implements ISYNOP_IR.Day
        Get
            Return _day
        End Get
        Set(ByVal value As Integer)
            _day = value
        End Set
    End Property

    ''' <summary>
    ''' Copied unchanged after the header's date-time token. DecodeReport sets it from the third
    ''' token.
    ''' </summary>
    Public Property StationCode() As String Implements ISYNOP_IR.StationCode
        Get
            Return _stationCode
        End Get
        Set(ByVal value As String)
            _stationCode = value
        End Set
    End Property
    ''' <summary>
    ''' Used only by QC_Check's pressure-versus-elevation test, which is skipped while it holds the
    ''' sentinel.
    ''' </summary>
    Public Property StationHeight() As Single Implements ISYNOP_IR.StationHeight
        Get
            Return _stationHeight
        End Get
        Set(ByVal value As Single)
            _stationHeight = value
        End Set
    End Property
    ''' <summary>
    ''' Automatic and Human both store 2 in _ix, and Both stores 6. Any other enum value leaves _ix
    ''' as it was.
    ''' </summary>
    Public Property ObservationType() As ISYNOP_IR.ObservationTypes Implements ISYNOP_IR.ObservationType
        Get
            Return _observationType
        End Get
        Set(ByVal value As ISYNOP_IR.ObservationTypes)
            _observationType = value
            Select Case _observationType
                Case ISYNOP_IR.ObservationTypes.Automatic, ISYNOP_IR.ObservationTypes.Human
                    '0:6400
                    __iRixhVV._ix.Value = 2
                Case ISYNOP_IR.ObservationTypes.Both
                    '6:6400
                    __iRixhVV._ix.Value = 6
            End Select
        End Set
    End Property
    Public Property _iRixhVV() As ISYNOP_IR.cSECTION1.ciRixhVV Implements ISYNOP_IR._iRixhVV
        Get
            Return __iRixhVV
        End Get
        Set(ByVal value As ISYNOP_IR.cSECTION1.ciRixhVV)
            __iRixhVV = value
        End Set
    End Property

    Public Property _Nddff() As ISYNOP_IR.cSECTION1.cNddff Implements ISYNOP_IR._Nddff
        Get
            Return __Nddff
        End Get
        Set(ByVal value As ISYNOP_IR.cSECTION1.cNddff)
            __Nddff = value
        End Set
    End Property

    Public Property _00fff() As ISYNOP_IR.cSECTION1.c00fff Implements ISYNOP_IR._00fff
        Get
            Return __00fff
        End Get
        Set(ByVal value As ISYNOP_IR.cSECTION1.c00fff)
            __00fff = value
        End Set
    End Property

    Public Property _1snTTT() As ISYNOP_IR.cSECTION1.c1snTTT Implements ISYNOP_IR._1snTTT
        Get
            Return __1snTTT
        End Get
        Set(ByVal value As ISYNOP_IR.cSECTION1.c1snTTT)
            __1snTTT = value
        End Set
    End Property

    Public Property _2snTdTdTd() As ISYNOP_IR.cSECTION1.c2snTdTdTd Implements ISYNOP_IR._2snTdTdTd
        Get
            Return __2snTdTdTd
        End Get
        Set(ByVal value As ISYNOP_IR.cSECTION1.c2snTdTdTd)
            __2snTdTdTd = value
        End Set
    End Property

    Public Property _3P0P0P0P0() As ISYNOP_IR.cSECTION1.c3P0P0P0P0 Implements ISYNOP_IR._3P0P0P0P0
        Get
            Return __3P0P0P0P0
        End Get
        Set(ByVal value As ISYNOP_IR.cSECTION1.c3P0P0P0P0)
            __3P0P0P0P0 = value
        End Set
    End Property

    Public Property _4PPPP() As ISYNOP_IR.cSECTION1.c4PPPP Implements ISYNOP_IR._4PPPP
        Get
            Return __4PPPP
        End Get
        Set(ByVal value As ISYNOP_IR.cSECTION1.c4PPPP)
            __4PPPP = value
        End Set
    End Property

    Public Property _5appp() As ISYNOP_IR.cSECTION1.c5appp Implements ISYNOP_IR._5appp
        Get
            Return __5appp
        End Get
        Set(ByVal value As ISYNOP_IR.cSECTION1.c5appp)
            __5appp = value
        End Set
    End Property

    Public Property _6RRRtR() As ISYNOP_IR.cSECTION1.c6RRRtR Implements ISYNOP_IR._6RRRtR
        Get
            Return __6RRRtR
        End Get
        Set(ByVal value As ISYNOP_IR.cSECTION1.c6RRRtR)
            __6RRRtR = value
        End Set
    End Property

    ''' <summary>
    ''' Assigning this group also forces _ix to 1, which makes GenerateReport and DecodeReport use
    ''' this group rather than _7wawaWa1Wa2. When both setters are called, the last call decides.
    ''' </summary>
    Public Property _7wwW1W2() As ISYNOP_IR.cSECTION1.c7wwW1W2 Implements ISYNOP_IR._7wwW1W2
        Get
            Return __7wwW1W2
        End Get
        Set(ByVal value As ISYNOP_IR.cSECTION1.c7wwW1W2)
            __7wwW1W2 = value
            '1:7
            __iRixhVV._ix.Value = 1
        End Set
    End Property

    ''' <summary>
    ''' Assigning this group forces _ix to 4, the counterpart of the _7wwW1W2 setter, so whichever
    ''' of the two is assigned last decides which 7 group is used.
    ''' </summary>
    Public Property _7wawaWa1Wa2() As ISYNOP_IR.cSECTION1.c7wawaWa1Wa2 Implements ISYNOP_IR._7wawaWa1Wa2
        Get
            Return __7wawaWa1Wa2
        End Get
        Set(ByVal value As ISYNOP_IR.cSECTION1.c7wawaWa1Wa2)
            __7wawaWa1Wa2 = value
            '4:7
            __iRixhVV._ix.Value = 4
        End Set
    End Property

    Public Property _8NhCLCMCH() As ISYNOP_IR.cSECTION1.c8NhCLCMCH Implements ISYNOP_IR._8NhCLCMCH
        Get
            Return __8NhCLCMCH
        End Get
        Set(ByVal value As ISYNOP_IR.cSECTION1.c8NhCLCMCH)
            __8NhCLCMCH = value
        End Set
    End Property

    Public Property _9GGgg() As ISYNOP_IR.cSECTION1.c9GGgg Implements ISYNOP_IR._9GGgg
        Get
            Return Me.__9GGgg
        End Get
        Set(ByVal value As ISYNOP_IR.cSECTION1.c9GGgg)
            Me.__9GGgg = value
        End Set
    End Property

    ' 333 
    Public ReadOnly Property _333() As ISYNOP_IR.cSECTION3.c333 Implements ISYNOP_IR._333
        Get
            Return __333
        End Get
    End Property
    '    1sntxtxtx 
    Public Property _1snTxTxTx() As ISYNOP_IR.cSECTION3.c1snTxTxTx Implements ISYNOP_IR._1snTxTxTx
        Get
            Return __1snTxTxTx
        End Get
        Set(ByVal value As ISYNOP_IR.cSECTION3.c1snTxTxTx)
            __1snTxTxTx = value
        End Set
    End Property
    '    2sntntntn 
    Public Property _2snTnTnTn() As ISYNOP_IR.cSECTION3.c2snTnTnTn Implements ISYNOP_IR._2snTnTnTn
        Get
            Return __2snTnTnTn
        End Get
        Set(ByVal value As ISYNOP_IR.cSECTION3.c2snTnTnTn)
            __2snTnTnTn = value
        End Set
    End Property
    '    3esntgtg 
    Public Property _3ESnTgTg() As ISYNOP_IR.cSECTION3.c3ESnTgTg Implements ISYNOP_IR._3ESnTgTg
        Get
            Return __3ESnTgTg
        End Get
        Set(ByVal value As ISYNOP_IR.cSECTION3.c3ESnTgTg)
            __3ESnTgTg = value
        End Set
    End Property
    '    4E_prime_sss 
    Public Property _4E_prime_sss() As ISYNOP_IR.cSECTION3.c4E_prime_sss Implements ISYNOP_IR._4E_prime_sss
        Get
            Return __4E_prime_sss
        End Get
        Set(ByVal value As ISYNOP_IR.cSECTION3.c4E_prime_sss)
            __4E_prime_sss = value
        End Set
    End Property
    '    4a3hhh 
    Public Property _4a3hhh() As ISYNOP_IR.cSECTION3.c4a3hhh Implements ISYNOP_IR._4a3hhh
        Get
            Return Me.__4a3hhh
        End Get
        Set(ByVal value As ISYNOP_IR.cSECTION3.c4a3hhh)
            Me.__4a3hhh = value
        End Set
    End Property
    '    5EEEiE 
    Public Property _5EEEiE() As ISYNOP_IR.cSECTION3.c5EEEiE Implements ISYNOP_IR._5EEEiE
        Get
            Return __5EEEiE
        End Get
        Set(ByVal value As ISYNOP_IR.cSECTION3.c5EEEiE)
            __5EEEiE = value
        End Set
    End Property

    '    55SSS 
    Public Property _55SSS() As ISYNOP_IR.cSECTION3.c55SSS Implements ISYNOP_IR._55SSS
        Get
            Return __55SSS
        End Get
        Set(ByVal value As ISYNOP_IR.cSECTION3.c55SSS)
            __55SSS = value
        End Set
    End Property
    '    J5F24F24F24F24 
    Public Property _J5F24F24F24F24() As ISYNOP_IR.cSECTION3.cJ5F24F24F24F24 Implements ISYNOP_IR._J5F24F24F24F24
        Get
            Return __J5F24F24F24F24
        End Get
        Set(ByVal value As ISYNOP_IR.cSECTION3.cJ5F24F24F24F24)
            __J5F24F24F24F24 = value
        End Set
    End Property
    '    7R24R24R24R24 
    Public Property _7R24R24R24R24() As ISYNOP_IR.cSECTION3.c7R24R24R24R24 Implements ISYNOP_IR._7R24R24R24R24
        Get
            Return __7R24R24R24R24
        End Get
        Set(ByVal value As ISYNOP_IR.cSECTION3.c7R24R24R24R24)
            __7R24R24R24R24 = value
        End Set
    End Property
    '    8NsChshs_1 
    Public Property _8NsChshs_1() As ISYNOP_IR.cSECTION3.c8NsChshs Implements ISYNOP_IR._8NsChshs_1
        Get
            Return __8NsChshs_1
        End Get
        Set(ByVal value As ISYNOP_IR.cSECTION3.c8NsChshs)
            __8NsChshs_1 = value
        End Set
    End Property
    '    8NsChshs_2 
    Public Property _8NsChshs_2() As ISYNOP_IR.cSECTION3.c8NsChshs Implements ISYNOP_IR._8NsChshs_2
        Get
            Return __8NsChshs_2
        End Get
        Set(ByVal value As ISYNOP_IR.cSECTION3.c8NsChshs)
            __8NsChshs_2 = value
        End Set
    End Property
    '    8NsChshs_3 
    Public Property _8NsChshs_3() As ISYNOP_IR.cSECTION3.c8NsChshs Implements ISYNOP_IR._8NsChshs_3
        Get
            Return __8NsChshs_3
        End Get
        Set(ByVal value As ISYNOP_IR.cSECTION3.c8NsChshs)
            __8NsChshs_3 = value
        End Set
    End Property
    '    8NsChshs_4 
    Public Property _8NsChshs_4() As ISYNOP_IR.cSECTION3.c8NsChshs Implements ISYNOP_IR._8NsChshs_4
        Get
            Return __8NsChshs_4
        End Get
        Set(ByVal value As ISYNOP_IR.cSECTION3.c8NsChshs)
            __8NsChshs_4 = value
        End Set
    End Property
    '    9snTwTwTw 
    Public Property _9snTwTwTw() As ISYNOP_IR.cSECTION3.c9snTwTwTw Implements ISYNOP_IR._9snTwTwTw
        Get
            Return __9snTwTwTw
        End Get
        Set(ByVal value As ISYNOP_IR.cSECTION3.c9snTwTwTw)
            __9snTwTwTw = value
        End Set
    End Property

    ''' <summary>
    ''' Runs a fixed series of consistency tests. Each failing test adds two messages, the Farsi
    ''' text first and the English text second. Blank group values (nothing left after removing "/")
    ''' and sentinel scalars are mostly skipped by guards, but Val turns blank text into 0 wherever
    ''' a guard is absent. The result keeps the even-indexed entries when Farsi is True and the
    ''' odd-indexed ones when English is True. For example, with the defaults, a list of {F1, E1,
    ''' F2, E2} returns "E1" and "E2" joined by a newline, and with both flags False the result is
    ''' an empty string.
    ''' </summary>
    Public Function QC_Check(Optional ByVal English As Boolean = True, Optional ByVal Farsi As Boolean = False) As String
        Dim s As String
        Dim errs As New List(Of String)
        ' Runs only when both _a and _ppp contain a digit. It flags _a = 4 with a nonzero change,
        ' and a zero change with _a in 1..3 or 6..8. For example, _a "2" with _ppp "000" is
        ' reported.
        If (_5appp._a.Value.Replace("/", "").Trim = "" OrElse _5appp._ppp.Value.Replace("/", "").Trim = "") = False Then
            Dim a As Integer = Val(_5appp._a.Value)
            Dim ppp As Single = Val(_5appp._ppp.Value)
            If (a = 4 AndAlso ppp > 0) OrElse (ppp = 0 AndAlso (a >= 1 AndAlso a <= 3)) OrElse (ppp = 0 AndAlso (a >= 6 AndAlso a <= 8)) Then
                errs.Add("خطا در مقدار نحوه تغییرات فشار")
                errs.Add("Error in pressure change characteristic value")
            End If
        End If
        ' Runs only when _Nh is present. A blank _N reads as 0 through Val. The conditions are, in
        ' order: _Nh greater than _N; _Nh 0 while _h is present and not 9; _Nh above 0 with both
        ' _CL and _CM 0; _N 9 while any of _CL, _CM, _CH or _h is present; _N 0 while the first
        ' _Ns is above 0; and _N at least 1 with both _Nh and _CH 0.
        If _8NhCLCMCH._Nh.Value.Replace("/", "").Trim <> "" Then
            If Val(_Nddff._N.Value) < Val(_8NhCLCMCH._Nh.Value) OrElse (Val(_8NhCLCMCH._Nh.Value) = 0 AndAlso _
                                                                        _iRixhVV._h.Value.Replace("/", "").Trim <> "" AndAlso Val(_iRixhVV._h.Value) <> 9) OrElse _
                (Val(_8NhCLCMCH._Nh.Value) > 0 AndAlso Val(_8NhCLCMCH._CL.Value) = 0 AndAlso Val(_8NhCLCMCH._CM.Value) = 0) OrElse _
                (Val(_Nddff._N.Value) = 9 AndAlso (_8NhCLCMCH._CL.Value.Replace("/", "").Trim <> "" OrElse _8NhCLCMCH._CM.Value.Replace("/", "").Trim <> "" OrElse _
                                                   _8NhCLCMCH._CH.Value.Replace("/", "").Trim <> "" OrElse _iRixhVV._h.Value.Replace("/", "").Trim <> "")) OrElse _
                (Val(_Nddff._N.Value) = 0 AndAlso Val(_8NsChshs_1._Ns.Value) > 0) OrElse _
                (Val(_Nddff._N.Value) >= 1 AndAlso Val(_8NhCLCMCH._Nh.Value) = 0 AndAlso Val(_8NhCLCMCH._CH.Value) = 0) Then
                errs.Add("خطا در مقادیر ابرها")
                errs.Add("Error in cloud amounts")
            End If
        End If
        ' All three scalars must be set. The test fires only for a station height below zero whose
        ' QFF is not lower than the station pressure.
        If (_stationHeight <> -99999 AndAlso _airPressure <> -99999 AndAlso _QFF <> -99999 AndAlso _stationHeight < 0 AndAlso _QFF >= _airPressure) Then
            errs.Add("خطا در مقادیر فشار و ارتفاع ایستگاه")
            errs.Add("Error in relation between pressures and elevation of the station")
        End If
        ' Fires when the dew point exceeds the air temperature. Both values must be set.
        If _dewPoint <> -99999 AndAlso _airTemperature <> -99999 AndAlso _dewPoint > _airTemperature Then
            errs.Add("خطا در مقادیر دما")
            errs.Add("Error in temperature values")
        End If
        ' Fires when the spread between air temperature and dew point is above 5 while either 7
        ' group holds a code from 40 to 48 (49 is excluded). For example, 20 and 14 give a spread
        ' of 6, so a ww of 45 is reported.
        If _dewPoint <> -99999 AndAlso _airTemperature <> -99999 AndAlso _airTemperature - _dewPoint > 5 Then
            If (Val(_7wwW1W2._ww.Value) >= 40 AndAlso Val(_7wwW1W2._ww.Value) < 49) OrElse _
            (Val(_7wawaWa1Wa2._wawa.Value) >= 40 AndAlso Val(_7wawaWa1Wa2._wawa.Value) < 49) Then
                errs.Add("خطا در مقادیر دما و پدیده")
                errs.Add("Error in relation between temperature values and weather status")
            End If
        End If
        ' Above 5 degrees, either 7 group holding a code in 68..79 or 83..88 is reported.
        If _airTemperature <> -99999 AndAlso _airTemperature > 5 Then
            If (Val(_7wwW1W2._ww.Value) >= 68 AndAlso Val(_7wwW1W2._ww.Value) <= 79) OrElse _
            (Val(_7wawaWa1Wa2._wawa.Value) >= 68 AndAlso Val(_7wawaWa1Wa2._wawa.Value) <= 79) OrElse _
            (Val(_7wwW1W2._ww.Value) >= 83 AndAlso Val(_7wwW1W2._ww.Value) <= 88) OrElse _
            (Val(_7wawaWa1Wa2._wawa.Value) >= 83 AndAlso Val(_7wawaWa1Wa2._wawa.Value) <= 88) Then
                errs.Add("خطا در مقادیر دما و پدیده")
                errs.Add("Error in relation between temperature values and weather status")
            End If
        End If
        ' Below -2 degrees, the listed bands of either 7 group are reported. The strict bounds ">
        ' 58 And < 65" cover the whole codes 59 to 64.
        If _airTemperature <> -99999 AndAlso _airTemperature < -2 Then
            If (Val(_7wwW1W2._ww.Value) >= 50 AndAlso Val(_7wwW1W2._ww.Value) <= 55) OrElse _
                (Val(_7wawaWa1Wa2._wawa.Value) >= 50 AndAlso Val(_7wawaWa1Wa2._wawa.Value) <= 55) OrElse _
                (Val(_7wwW1W2._ww.Value) > 58 AndAlso Val(_7wwW1W2._ww.Value) < 65) OrElse _
                (Val(_7wawaWa1Wa2._wawa.Value) > 58 AndAlso Val(_7wawaWa1Wa2._wawa.Value) < 65) OrElse _
                (Val(_7wwW1W2._ww.Value) >= 68 AndAlso Val(_7wwW1W2._ww.Value) <= 69) OrElse _
                (Val(_7wawaWa1Wa2._wawa.Value) >= 68 AndAlso Val(_7wawaWa1Wa2._wawa.Value) <= 69) OrElse _
                (Val(_7wwW1W2._ww.Value) >= 80 AndAlso Val(_7wwW1W2._ww.Value) <= 82) OrElse _
                (Val(_7wawaWa1Wa2._wawa.Value) >= 80 AndAlso Val(_7wawaWa1Wa2._wawa.Value) <= 82) Then
                errs.Add("خطا در مقادیر دما و پدیده")
                errs.Add("Error in relation between temperature values and weather status")
            End If
        End If
        ' Fires when _h is present and equals 0 or 1 while _VV lies in 70..89.
        If _iRixhVV._h.Value.Replace("/", "").Trim <> "" AndAlso Val(_iRixhVV._h.Value) >= 0 AndAlso Val(_iRixhVV._h.Value) <= 1 AndAlso Val(_iRixhVV._VV.Value) >= 70 AndAlso Val(_iRixhVV._VV.Value) <= 89 Then
            errs.Add("خطا در ارتباط ارتفاع ابر و میزان دید")
            errs.Add("Error in relation between cloud height and visibility")
        End If
        ' Fires when the second past-weather digit is larger than the first in either 7 group.
        ' Blank digits read as 0, so a blank first digit with a nonzero second one is reported.
        If Val(_7wwW1W2._W2.Value) > Val(_7wwW1W2._W1.Value) OrElse Val(_7wawaWa1Wa2._Wa2.Value) > Val(_7wawaWa1Wa2._Wa1.Value) Then
            errs.Add("خطا در اولویت ورود پدیده")
            errs.Add("Error in periority of past phenomena report")
        End If
        ' With _N = 9, a present code below 39, a code in the listed set, or a code of 79 or more
        ' is reported. CInt(Val("")) is 0, which is not in the set, so a blank group cannot
        ' trigger the set test.
        If Val(_Nddff._N.Value) = 9 Then
            'cloud amount =9
            'error if ww<39
            'error if ww >=79
            'error if wawa >=79
            If (_7wwW1W2._ww.Value.Replace("/", "").Trim <> "" AndAlso Val(_7wwW1W2._ww.Value) < 39) OrElse {40, 41, 42, 44, 46, 48, 50}.Contains(CInt(Val(_7wwW1W2._ww.Value))) OrElse _
            (Val(_7wwW1W2._ww.Value) >= 79) OrElse (_7wawaWa1Wa2._wawa.Value.Replace("/", "").Trim <> "" AndAlso Val(_7wawaWa1Wa2._wawa.Value) < 39) OrElse {40, 41, 42, 44, 46, 48, 50}.Contains(CInt(Val(_7wawaWa1Wa2._wawa.Value))) OrElse _
            (Val(_7wawaWa1Wa2._wawa.Value) >= 79) Then
                errs.Add("خطا در ارتباط مقدار ابر و نوع پدیده")
                errs.Add("Error in relation between cloud amount and phenomena")
            End If
        Else
            ' For any other present _N, the listed codes in either 7 group are reported. A blank
            ' _N skips this test entirely.
            If _Nddff._N.Value.Replace("/", "").Trim <> "" AndAlso ({43, 45, 47, 49, 74, 75}.Contains(CInt(Val(_7wwW1W2._ww.Value))) OrElse {43, 45, 47, 49, 74, 75}.Contains(CInt(Val(_7wawaWa1Wa2._wawa.Value)))) Then
                errs.Add("خطا در ارتباط مقدار ابر و نوع پدیده")
                errs.Add("Error in relation between cloud amount and phenomena")
            End If
        End If
        ' With _N present and equal to 0, any of the listed codes in either 7 group is reported.
        If _Nddff._N.Value.Replace("/", "").Trim <> "" AndAlso Val(_Nddff._N.Value) = 0 AndAlso ({3, 14, 15, 16, 17, 19}.Contains(CInt(Val(_7wwW1W2._ww.Value))) OrElse _
                                                                                               {3, 14, 15, 16, 17, 19}.Contains(CInt(Val(_7wawaWa1Wa2._wawa.Value)))) Then
            errs.Add("خطا در ارتباط مقدار ابر و نوع پدیده")
            errs.Add("Error in relation between cloud amount and phenomena")
        End If
        ' Checks the two 7 groups separately against relative humidity, so one observation can add
        ' the same message pair twice. Codes 41..49 need at least 90, and codes 50..94 (except 50,
        ' 60, 70 and 80) plus 96 and 99 need at least 70. For example, humidity 85 with ww 45 is
        ' reported.
        If _relativeHumidity <> -99999 Then
            If (Val(_7wwW1W2._ww.Value) >= 41 AndAlso Val(_7wwW1W2._ww.Value) <= 49 AndAlso _relativeHumidity < 90) OrElse _
                 (((Val(_7wwW1W2._ww.Value) >= 50 AndAlso Val(_7wwW1W2._ww.Value) <= 94 AndAlso Not {50, 60, 70, 80}.Contains(CInt(Val(_7wwW1W2._ww.Value)))) OrElse _
                  ({96, 99}.Contains(CInt(Val(_7wwW1W2._ww.Value))))) AndAlso _relativeHumidity < 70) Then
                errs.Add("خطا در ارتباط رطوبت نسبی و پدیده")
                errs.Add("Error in relation between relative humidity and phenomena")
            End If
            If (Val(_7wawaWa1Wa2._wawa.Value) >= 41 AndAlso Val(_7wawaWa1Wa2._wawa.Value) <= 49 AndAlso _relativeHumidity < 90) OrElse _
                 (((Val(_7wawaWa1Wa2._wawa.Value) >= 50 AndAlso Val(_7wawaWa1Wa2._wawa.Value) <= 94 AndAlso Not {50, 60, 70, 80}.Contains(CInt(Val(_7wawaWa1Wa2._wawa.Value)))) OrElse _
                  ({96, 99}.Contains(CInt(Val(_7wawaWa1Wa2._wawa.Value))))) AndAlso _relativeHumidity < 70) Then
                errs.Add("خطا در ارتباط رطوبت نسبی و پدیده")
                errs.Add("Error in relation between relative humidity and phenomena")
            End If

        End If

        ' Visibility comes from the frmSynopptr form's text box, not from _iRixhVV, and is
        ' multiplied by 1000 when the unit combo reads "Km" (for example "2.5" becomes "2500"). If
        ' reading or converting throws, vis keeps whatever it held at that point, which is empty
        ' when the form could not be read.
        Dim vis As String = ""
        Try
            vis = frmSynopptr.txtHorizontalVisibility.Text.Trim
            If frmSynopptr.CmbVisibility.SelectedItem = "m" Then
            ElseIf frmSynopptr.CmbVisibility.SelectedItem = "Km" Then
                vis = vis * 1000
            End If
        Catch ex As Exception

        End Try
        ' This is an ElseIf chain, so only the first matching visibility rule adds a message, and
        ' the branch order decides which rule wins. Over 4000 m, codes 52, 53, 57 and 86 are
        ' reported. Over 1000 m, codes 41..49 and the listed set are reported for ww first and
        ' then for wawa. Codes 28, 72 and 73 are reported at or below 1000 m or above 4000 m, and
        ' code 10 at or below 1000 m or above 10000 m.
        If vis.ToString.Trim.Replace("/", "").Trim <> "" Then
            If Val(Val(vis.ToString.Trim)) > 4000 AndAlso ({52, 53, 57, 86}.Contains(CInt(Val(_7wwW1W2._ww.Value))) OrElse {52, 53, 57, 86}.Contains(CInt(Val(_7wawaWa1Wa2._wawa.Value)))) Then
                errs.Add("خطا در ارتباط میزان دید و نوع پدیده")
                errs.Add("Error in relation between visibility and phenomena")
                'HA
            ElseIf Val(Val(vis.ToString.Trim)) > 1000 AndAlso ((Val(_7wwW1W2._ww.Value) >= 41 AndAlso Val(_7wwW1W2._ww.Value) <= 49) OrElse {11, 12, 30, 31, 32, 33, 34, 35, 54, 55, 74, 75}.Contains(CInt(Val(_7wwW1W2._ww.Value)))) Then
                errs.Add("خطا در ارتباط میزان دید و نوع پدیده")
                errs.Add("Error in relation between visibility and phenomena")
                'HA2
            ElseIf Val(Val(vis.ToString.Trim)) > 1000 AndAlso ((Val(_7wawaWa1Wa2._wawa.Value) >= 41 AndAlso Val(_7wawaWa1Wa2._wawa.Value) <= 49) OrElse {11, 12, 30, 31, 32, 33, 34, 35, 54, 55, 74, 75}.Contains(CInt(Val(_7wawaWa1Wa2._wawa.Value)))) Then
                errs.Add("خطا در ارتباط میزان دید و نوع پدیده")
                errs.Add("Error in relation between visibility and phenomena")
                'DUST
            ElseIf (Val(Val(vis.ToString.Trim)) <= 1000 OrElse Val(Val(vis.ToString.Trim)) > 4000) AndAlso ({28, 72, 73}.Contains(CInt(Val(_7wwW1W2._ww.Value))) OrElse {28, 72, 73}.Contains(CInt(Val(_7wawaWa1Wa2._wawa.Value)))) Then
                errs.Add("خطا در ارتباط میزان دید و نوع پدیده")
                errs.Add("Error in relation between visibility and phenomena")
                'FOG
            ElseIf (Val(Val(vis.ToString.Trim)) <= 1000 OrElse Val(Val(vis.ToString.Trim)) > 10000) AndAlso ({10}.Contains(CInt(Val(_7wwW1W2._ww.Value))) OrElse {10}.Contains(CInt(Val(_7wawaWa1Wa2._wawa.Value)))) Then
                errs.Add("خطا در ارتباط میزان دید و نوع پدیده")
                errs.Add("Error in relation between visibility and phenomena")
            End If
        End If
        'cloud report inconsistency
        If _8NsChshs_1._hshs.Value.Replace("/", "").Trim <> "" AndAlso _8NsChshs_2._hshs.Value.Replace("/", "").Trim <> "" Then
            If Val(_8NsChshs_1._hshs.Value) > Val(_8NsChshs_2._hshs.Value) Then
                errs.Add("خطا در اولویت ورود ابرها")
                errs.Add("Error in priority of cloud report")
            End If
            If _8NsChshs_3._hshs.Value.Replace("/", "").Trim <> "" Then
                If Val(_8NsChshs_2._hshs.Value) > Val(_8NsChshs_3._hshs.Value) Then
                    errs.Add("خطا در اولویت ورود ابرها")
                    errs.Add("Error in priority of cloud report")
                End If
                If _8NsChshs_4._hshs.Value.Replace("/", "").Trim <> "" Then
                    If Val(_8NsChshs_3._hshs.Value) > Val(_8NsChshs_4._hshs.Value) Then
                        errs.Add("خطا در اولویت ورود ابرها")
                        errs.Add("Error in priority of cloud report")
                    End If
                End If
            End If
        End If

        '3hours pressure change
        If _airPressure <> -99999 AndAlso _airPressure_3h <> -99999 AndAlso _5appp._ppp.Value.Replace("/", "").Trim <> "" AndAlso Math.Abs(MyMath.round((_airPressure - _airPressure_3h) * 10, 0)) <> Val(_5appp._ppp.Value) Then
            errs.Add("خطا در محاسبه مقدار تغییرات قشار")
            errs.Add("Error in computing the pressure change")
        End If
        'min max checks
        Try
            ' Compares each recorded raw value with the bounds stored alongside it, using
            ' late-bound comparisons. An exception anywhere in the loop ends the remaining range
            ' checks without any message.
            For Each prm As cSYNOP_IR.SynopParameters In _values.Keys
                Dim rng As KeyValuePair(Of Object, Object) = _ranges(prm)
                If (rng.Key IsNot Nothing AndAlso _values(prm) < _ranges(prm).Key) OrElse (_ranges(prm).Value IsNot Nothing AndAlso _values(prm) > _ranges(prm).Value) Then
                    errs.Add(String.Format("مقدار خارج از محدوده [{0}] = {1} , ({2},{3})", System.Enum.GetName(GetType(SynopParameters), prm), _values.Item(prm), _ranges.Item(prm).Key.ToString, _ranges.Item(prm).Value.ToString))
                    errs.Add(String.Format("Out of range value [{0}] = {1} , ({2},{3})", System.Enum.GetName(GetType(SynopParameters), prm), _values.Item(prm), _ranges.Item(prm).Key.ToString, _ranges.Item(prm).Value.ToString))
                End If
            Next
        Catch ex As Exception
        End Try
        Try
            ' The Where overload with an index keeps the Farsi/English pairing intact: even
            ' positions are Farsi and odd positions are English, because every test adds its two
            ' messages together. If the join throws, s is left unassigned and the function returns
            ' Nothing.
            s = String.Join(vbNewLine, errs.Where(Function(a, index) (Farsi AndAlso index Mod 2 = 0) OrElse (English AndAlso index Mod 2 = 1)).ToArray)
        Catch
        End Try
GET_OUT:
        Return s
    End Function

    ''' <summary>
    ''' Builds the report text section by section from the current group objects, choosing groups by
    ''' the hour in _time. It also changes state while it runs: it normalises dd and ff, can switch
    ''' _iR to 4, and fills a blank fff with "099". Any exception discards the partial text and
    ''' returns "REP???", though changes already made to the groups remain.
    ''' </summary>
    Public Function GenerateReport() As String
        Try
            Dim s As String
            Dim sr3 As String
            Dim sr5 As String
            'fix
            ' At clock hour 23 the 00 term of today's date is the next day's, as its bulletin
            ' heading is; any other Day or Time is written as set.
            If Now.Hour = 23 AndAlso CInt(Time) = 0 AndAlso Day = Now.Day Then
                ' Example: at 23:xx local time on the last day of a month, with Day equal to today
                ' and Time 0, AddDays(1) rolls into the next month and gives day 1, so the header
                ' starts "AAXX 0100". A Day that is invalid for the current month makes New Date
                ' throw, and the caller then receives "REP???".
                s = "AAXX " & Format(New Date(Now.Year, Now.Month, Day).AddDays(1).Day, "00") & "00" & iw & " " & StationCode
            Else
                ' For example, Day 5, Time 6 and iw 1 give "AAXX 05061" followed by a space and
                ' the station code.
                s = "AAXX " & Format(Day, "00") & Format(CInt(Time), "00") & iw & " " & StationCode
            End If
            ' Any non-empty ff is checked. A positive speed with direction 0 gets direction "36",
            ' and a speed below 1 makes both fields "00". A ff of "//" reads as 0 through Val, so
            ' it is also written as "00".
            If _Nddff._ff.Value.Trim <> "" Then
                'new 3982 rule
                If Val(_Nddff._ff.Value) > 0 AndAlso Val(_Nddff._dd.Value) = 0 Then
                    _Nddff._dd.Value = "36"
                End If
                If Val(_Nddff._ff.Value) < 1 Then
                    _Nddff._dd.Value = "00"
                    _Nddff._ff.Value = "00"
                End If
            End If
            ' At hours divisible by six, when the 6 group would be all slashes and _iR is "1", _iR
            ' becomes 4 before _iRixhVV is written, so the written digit matches the 6 group being
            ' left out. All three conditions are evaluated, because And does not short-circuit.
            If _time Mod 6 = 0 And _6RRRtR.ToString = "6////" And _iRixhVV._iR.Value = "1" Then _iRixhVV._iR.Value = 4
            s = s & " " & _iRixhVV.ToString & " " & _Nddff.ToString
            ' A ff of exactly "99" adds the 00fff group, and a blank fff is filled with "099"
            ' first.
            If _Nddff._ff.Value = "99" Then
                If _00fff._fff.Value.Replace("/", "") = "" Then _00fff._fff.Value = "099"
                s = s & " " & _00fff.ToString
            End If
            s = s & " " & _1snTTT.ToString & " " & _2snTdTdTd.ToString & " " & _3P0P0P0P0.ToString
            s = s & " " & _4PPPP.ToString & " " & _5appp.ToString

            ' This hour test reads Time from the mysyn object rather than from this instance. At
            ' hours divisible by six (by this instance's _time), an all-slash 6 group is dropped
            ' and _iR is set to 4. At the other listed hours, the group is written even if it
            ' holds only slashes.
            If mysyn.Time = 5 Or mysyn.Time = ISYNOP_IR.Times._06 Or mysyn.Time = 23 Or mysyn.Time = ISYNOP_IR.Times._00 Or mysyn.Time = 11 Or mysyn.Time = ISYNOP_IR.Times._12 Or mysyn.Time = 17 Or mysyn.Time = ISYNOP_IR.Times._18 Then
                If _time Mod 6 = 0 And _6RRRtR.ToString = "6////" Then
                    _iRixhVV._iR.Value = 4
                Else
                    s = s & " " & _6RRRtR.ToString
                End If
            End If
            '7
            If _iRixhVV._ix.Value = "1" Then s = s & " " & _7wwW1W2.ToString
            If _iRixhVV._ix.Value = "4" Then s = s & " " & _7wawaWa1Wa2.ToString
            'Nh>0
            If _iRixhVV._h.ToString <> "/" AndAlso ((Val(_Nddff._N.Value)) = 0 OrElse Val(_Nddff._N.Value) = 9) = False Then
                s = s & " " & _8NhCLCMCH.ToString
            End If
            ' The 9GGgg group is written only when its two parts add up to more than zero. Two
            ' blank parts give 0, so the group is skipped.
            If Val(_9GGgg._GG_U.Value) + Val(_9GGgg._gg_L.Value) > 0 Then
                s = s & " " & _9GGgg.ToString
            End If
            ' The 222 section starts with the two single-character fields Ds and vs, then adds
            ' each sub-group only when its strings have the exact expected lengths, each with its
            ' own prefix digits. For example, a four-character sea value "0123" becomes "00123",
            ' and a three-character tenths-of-metre height gets the "70" prefix.
            If Coastal Then
                Dim section2 As String = ""
                section2 = section2 & " " & "222" & Section_2.Ds_TrueDirectionOfResultantDisplacementOfTheShipDuringTheThreeHoursPrecedingTheTimeOfObservation & Section_2.vs_ShipsAverageSpeedMadeGoodDuringTheThreeHoursPrecedingTheTimeOfObservation
                If Section_2.ssTwTwTw_SignAndTypeAndSeaSurfaceTemperature.Length = 4 Then
                    section2 = section2 & " " & "0" & Section_2.ssTwTwTw_SignAndTypeAndSeaSurfaceTemperature
                End If
                If (Section_2.PwaPwa_PeriodOfWavesObtainedByInstrumentalMethodsInSeconds.Length = 2 AndAlso Section_2.HwaHwa_HeightOfWavesObtainedByInstrumentalMethodsInUnitsOfHalfMetre.Length = 2) Then
                    section2 = section2 & " " & "1" & Section_2.PwaPwa_PeriodOfWavesObtainedByInstrumentalMethodsInSeconds & Section_2.HwaHwa_HeightOfWavesObtainedByInstrumentalMethodsInUnitsOfHalfMetre
                End If
                If (Section_2.PwPw_PeriodOfWindWavesInSeconds.Length = 2 AndAlso Section_2.HwHw_HeightOfWindWavesInUnitsOfHalfMetre.Length = 2) Then
                    section2 = section2 & " " & "2" & Section_2.PwPw_PeriodOfWindWavesInSeconds & Section_2.HwHw_HeightOfWindWavesInUnitsOfHalfMetre
                End If
                If (Section_2.dw1dw1_TrueDirectionInTensOfDegreesFromWhichSwellWavesAreComing.Length = 2 AndAlso Section_2.dw2dw2_TrueDirectionInTensOfDegreesFromWhichSwellWavesAreComing.Length = 2) Then
                    section2 = section2 & " " & "3" & Section_2.dw1dw1_TrueDirectionInTensOfDegreesFromWhichSwellWavesAreComing & Section_2.dw2dw2_TrueDirectionInTensOfDegreesFromWhichSwellWavesAreComing
                End If
                If (Section_2.Pw1Pw1_PeriodOfSwellWavesInSeconds.Length = 2 AndAlso Section_2.Hw1Hw1_HeightOfSwellWavesInUnitsOfHalfMetre.Length = 2) Then
                    section2 = section2 & " " & "4" & Section_2.Pw1Pw1_PeriodOfSwellWavesInSeconds & Section_2.Hw1Hw1_HeightOfSwellWavesInUnitsOfHalfMetre
                End If
                If (Section_2.Pw2Pw2_PeriodOfSwellWavesInSeconds.Length = 2 AndAlso Section_2.Hw2Hw2_HeightOfSwellWavesInUnitsOfHalfMetre.Length = 2) Then
                    section2 = section2 & " " & "5" & Section_2.Pw2Pw2_PeriodOfSwellWavesInSeconds & Section_2.Hw2Hw2_HeightOfSwellWavesInUnitsOfHalfMetre
                End If
                If Section_2.HwaHwaHwa_HeightOfWavesObtainedByInstrumentalMethodsInUnitsOfTenthOfMetre.Length = 3 Then
                    section2 = section2 & " " & "70" & Section_2.HwaHwaHwa_HeightOfWavesObtainedByInstrumentalMethodsInUnitsOfTenthOfMetre
                End If
                If Section_2.swTbTbTb_SignAndTypeAndWetBulbTemperatureInTenthsOfDegreesCelsius.Length = 4 Then
                    section2 = section2 & " " & "8" & Section_2.swTbTbTb_SignAndTypeAndWetBulbTemperatureInTenthsOfDegreesCelsius
                End If
                ' " 222" plus the two single characters is 6 characters long. The section is
                ' therefore kept when at least one sub-group was added, or when either Ds or vs
                ' differs from its "/" default.
                If section2.Length > 6 OrElse Section_2.Ds_TrueDirectionOfResultantDisplacementOfTheShipDuringTheThreeHoursPrecedingTheTimeOfObservation <> "/" OrElse Section_2.vs_ShipsAverageSpeedMadeGoodDuringTheThreeHoursPrecedingTheTimeOfObservation <> "/" Then
                    s = s & section2
                End If
            End If

            'Section 3
            sr3 = " 333"
            ' Only the hours 3, 6, 15 and 18 add hour-specific 333 groups. Other hours can still
            ' add the cloud-layer groups and the snow group below. The outer Try drops all later
            ' hour-specific additions once one of them throws.
            Try
                '2
                If _time = 3 Then
                    ' Both IIf branches produce the same text, so at hour 3 the group is written
                    ' even when it holds only slashes. IIf also evaluates both ToString calls
                    ' whatever the condition.
                    sr3 = sr3 & IIf(_2snTnTnTn.ToString.Replace("/", "").Length > 1, " " & _2snTnTnTn.ToString, " " & _2snTnTnTn.ToString)
                End If
                '3
                Try
                    If _time = 6 Then
                        ' At hour 6: the 3 group, or " 3////" when empty. The 4E_prime_sss group
                        ' is added only when it has data and the 3 group's _E is blank, the same
                        ' rule DecodeReport applies. Then the 5 group (needing more than two
                        ' digits) or " 5////", and the 7 group only when it has data. If this
                        ' expression throws, the inner Try leaves sr3 as it was.
                        sr3 = sr3 & IIf(_3ESnTgTg.ToString.Replace("/", "").Length > 1, " " & _3ESnTgTg.ToString, " 3////") & IIf(_4E_prime_sss.ToString.Replace("/", "").Length > 1, IIf(_3ESnTgTg._E.Value.Replace("/", "") <> "", "", " " & _4E_prime_sss.ToString), "") & IIf(_5EEEiE.ToString.Replace("/", "").Length > 2, " " & _5EEEiE.ToString, " 5////") & IIf(_7R24R24R24R24.ToString.Replace("/", "").Length > 1, " " & _7R24R24R24R24.ToString, "")
                    End If
                Catch ex As Exception
                End Try
                If _time = 15 Then
                    sr3 = sr3 & IIf(_1snTxTxTx.ToString.Replace("/", "").Length > 1, " " & _1snTxTxTx.ToString, " " & _1snTxTxTx.ToString)
                End If
                ' At hour 18 the groups follow a fixed order: 55SSS (or "55///"), 0, 1, the J5
                ' group, 3, 4, 5, 6, then the 55507 and 55508 pairs whose second group is prefixed
                ' "5". Format "0000" rounds to whole units, so 123.4 gives "0123". A value of
                ' 10000 or more produces five digits and widens the group.
                If _time = 18 Then
                    'ODAK1
                    sr3 = sr3 & IIf(_55SSS.ToString.Replace("/", "").Length > 2, " " & _55SSS.ToString, " 55///")
                    If Positive_Net_Radiation <> -99999 Then
                        sr3 = sr3 & " " & "0" & Format(Positive_Net_Radiation, "0000")
                    End If
                    If Negative_Net_Radiation <> -99999 Then
                        sr3 = sr3 & " " & "1" & Format(Negative_Net_Radiation, "0000")
                    End If
                    ' The J5 group supplies its own leading digit through ToString and is added
                    ' only when it holds more than one non-slash character.
                    sr3 = sr3 & IIf(_J5F24F24F24F24.ToString.Replace("/", "").Length > 1, " " & _J5F24F24F24F24.ToString, "")
                    If Diffused_Solar_Radiation <> -99999 Then
                        sr3 = sr3 & " " & "3" & Format(Diffused_Solar_Radiation, "0000")
                    End If
                    If Downward_Longwave_Radiation <> -99999 Then
                        sr3 = sr3 & " " & "4" & Format(Downward_Longwave_Radiation, "0000")
                    End If
                    If Upward_Longwave_Radiation <> -99999 Then
                        sr3 = sr3 & " " & "5" & Format(Upward_Longwave_Radiation, "0000")
                    End If
                    If Shortwave_Radiation <> -99999 Then
                        sr3 = sr3 & " " & "6" & Format(Shortwave_Radiation, "0000")
                    End If
                    If Net_Shortwave_Radiation <> -99999 Then
                        sr3 = sr3 & " " & "55507" & " 5" & Format(Net_Shortwave_Radiation, "0000")
                    End If
                    If Direct_Solar_Radiation <> -99999 Then
                        sr3 = sr3 & " " & "55508" & " 5" & Format(Direct_Solar_Radiation, "0000")
                    End If
                End If
            Catch ex As Exception
            End Try

            '8
            If _Nddff._N.Value.Replace("/", "").Trim <> "" Then
                ' Cloud-layer groups go into 333 only when _N is present, and only when the
                ' section-1 8 group is empty after its first character or slot 1 has data. Slot 1
                ' needs more than one non-slash character. Slots 2 to 4 are written in sequence
                ' and stop at the first one that is empty after its first character.
                If _8NhCLCMCH.ToString.Substring(1) = "////" OrElse _8NsChshs_1.ToString.Substring(1) <> "////" Then
                    If _8NsChshs_1.ToString.Replace("/", "").Length > 1 Then
                        sr3 = sr3 & " " & _8NsChshs_1.ToString
                    End If
                    If _8NsChshs_2.ToString.Substring(1) <> "////" Then
                        sr3 = sr3 & " " & _8NsChshs_2.ToString
                        If _8NsChshs_3.ToString.Substring(1) <> "////" Then
                            sr3 = sr3 & " " & _8NsChshs_3.ToString
                            If _8NsChshs_4.ToString.Substring(1) <> "////" Then
                                sr3 = sr3 & " " & _8NsChshs_4.ToString
                            End If
                        End If
                    End If
                End If
            End If

            '4E'sss
            If _4E_prime_sss.ToString.Replace("/", "").Length > 1 AndAlso _3ESnTgTg._E.Value.Replace("/", "") = "" AndAlso Fresh_Snow <> -99999 Then
                ' The 90768 group and a 931 group carrying _get_fresh_snow's code are added only
                ' when 4E_prime_sss has data, the 3 group's _E is blank and Fresh_Snow is set.
                sr3 = sr3 & " " & "90768" & " " & "931" & _get_fresh_snow()
            End If
            ' " 333" is four characters long, so the section is appended only when at least one
            ' group was added after it.
            If sr3.Length > 4 Then s = s & sr3

            'Section 5
            sr5 = " 555"
            'end of ODAK1
            'fix
            sr5 = sr5 & IIf(_9snTwTwTw.ToString.Replace("/", "").Length > 1, " 1" & _9snTwTwTw.ToString.Substring(1), " 1////")
            ' Section 555 always starts with a 1 group (the _9snTwTwTw digits after their first
            ' character, or "1////") and a 29 group, so it is always longer than four characters
            ' and always appended. Humidity is rounded by MyMath.round and padded to three digits;
            ' for example, 65 gives "29065".
            If _relativeHumidity <> -99999 Then
                sr5 = sr5 & " " & "29" & Format(MyMath.round(_relativeHumidity, 0), "000")
            Else
                sr5 = sr5 & " 29///"
            End If
            'end of fix
            If _time = 21 Then
                ' The cases are checked in order. A speed of 0 gives "30000" whatever the
                ' direction. An unset speed writes the direction alone followed by "//", or
                ' "3////" when the direction is also unset. Direction 0 is written as 36, and an
                ' unset direction as "//". Otherwise the direction is taken in tens Mod 100 and
                ' the speed capped at 99. For example, 275 degrees at 23 gives "32723", and a
                ' speed of 120 is written as 99.
                If Wind_Speed_Max_24h = 0 Then
                    sr5 = sr5 & " 30000"
                ElseIf Wind_Speed_Max_24h = -99999 Then
                    If Wind_Direction_Max_24h = -99999 Then
                        sr5 = sr5 & " " & "3////"
                    Else
                        sr5 = sr5 & " " & "3" & Format((Wind_Direction_Max_24h \ 10) Mod 100, "00") & "//"
                    End If
                ElseIf Wind_Direction_Max_24h = 0 Then
                    sr5 = sr5 & " " & "336" & Format(Math.Min(99, Wind_Speed_Max_24h), "00")
                ElseIf Wind_Direction_Max_24h = -99999 Then
                    sr5 = sr5 & " " & "3//" & Format(Math.Min(99, Wind_Speed_Max_24h), "00")
                Else
                    sr5 = sr5 & " " & "3" & Format((Wind_Direction_Max_24h \ 10) Mod 100, "00") & Format(Math.Min(99, Wind_Speed_Max_24h), "00")
                End If
                ' The gust group follows the same rules as the maximum-wind group but with the
                ' prefix 4. For example, an unset speed with direction 180 gives "418//".
                If Wind_Speed_Gust_24h = 0 Then
                    sr5 = sr5 & " 40000"
                ElseIf Wind_Speed_Gust_24h = -99999 Then
                    If Wind_Direction_Gust_24h = -99999 Then
                        sr5 = sr5 & " " & "4////"
                    Else
                        sr5 = sr5 & " " & "4" & Format((Wind_Direction_Gust_24h \ 10) Mod 100, "00") & "//"
                    End If
                ElseIf Wind_Direction_Gust_24h = 0 Then
                    sr5 = sr5 & " " & "436" & Format(Math.Min(99, Wind_Speed_Gust_24h), "00")
                ElseIf Wind_Direction_Gust_24h = -99999 Then
                    sr5 = sr5 & " " & "4//" & Format(Math.Min(99, Wind_Speed_Gust_24h), "00")
                Else
                    sr5 = sr5 & " " & "4" & Format((Wind_Direction_Gust_24h \ 10) Mod 100, "00") & Format(Math.Min(99, Wind_Speed_Gust_24h), "00")
                End If
            End If
            If sr5.Length > 4 Then s = s & sr5

            'Section 6
            If _time = 3 OrElse _time = 9 OrElse _time = 15 Then
                ' The 66666 section is written at hours 3, 9 and 15 when at least one depth is
                ' set, and then every depth gets a group; an unset depth is written as its prefix
                ' digit plus "////". A set depth is written as the depth prefix, a sign digit (1
                ' when negative, else 0) and three digits of tenths. For example, -1.2 at 5 cm
                ' gives "01012".
                If Soil_Temp_5cm <> -99999 Or Soil_Temp_10cm <> -99999 Or Soil_Temp_20cm <> -99999 Or Soil_Temp_30cm <> -99999 Or Soil_Temp_50cm <> -99999 Or Soil_Temp_100cm <> -99999 Then
                    s = s & " " & "66666"
                    If Soil_Temp_5cm <> -99999 Then
                        s = s & " " & "0" & IIf(Soil_Temp_5cm < 0, "1", "0") & Format(Math.Abs(MyMath.round(Soil_Temp_5cm * 10, 0)), "000")
                    Else
                        s = s & " " & "0////"
                    End If
                    If Soil_Temp_10cm <> -99999 Then
                        s = s & " " & "1" & IIf(Soil_Temp_10cm < 0, "1", "0") & Format(Math.Abs(MyMath.round(Soil_Temp_10cm * 10, 0)), "000")
                    Else
                        s = s & " " & "1////"
                    End If
                    If Soil_Temp_20cm <> -99999 Then
                        s = s & " " & "2" & IIf(Soil_Temp_20cm < 0, "1", "0") & Format(Math.Abs(MyMath.round(Soil_Temp_20cm * 10, 0)), "000")
                    Else
                        s = s & " " & "2////"
                    End If
                    If Soil_Temp_30cm <> -99999 Then
                        s = s & " " & "3" & IIf(Soil_Temp_30cm < 0, "1", "0") & Format(Math.Abs(MyMath.round(Soil_Temp_30cm * 10, 0)), "000")
                    Else
                        s = s & " " & "3////"
                    End If
                    If Soil_Temp_50cm <> -99999 Then
                        s = s & " " & "5" & IIf(Soil_Temp_50cm < 0, "1", "0") & Format(Math.Abs(MyMath.round(Soil_Temp_50cm * 10, 0)), "000")
                    Else
                        s = s & " " & "5////"
                    End If
                    If Soil_Temp_100cm <> -99999 Then
                        s = s & " " & "9" & IIf(Soil_Temp_100cm < 0, "1", "0") & Format(Math.Abs(MyMath.round(Soil_Temp_100cm * 10, 0)), "000")
                    Else
                        s = s & " " & "9////"
                    End If
                End If
            End If
            If _time = 3 OrElse _time = 9 OrElse _time = 15 Then
                ' The 77777 section appears under the same hour rule when any depth is set. Each
                ' group is a two-digit depth prefix plus the value rounded by MyMath.round to a
                ' whole number and padded to three digits, so 23 at 5 cm gives "00023". An unset
                ' depth is written as its prefix plus "///".
                If Soil_Moisture_5cm <> -99999 Or Soil_Moisture_10cm <> -99999 Or Soil_Moisture_20cm <> -99999 Or Soil_Moisture_30cm <> -99999 Or Soil_Moisture_50cm <> -99999 Or Soil_Moisture_70cm <> -99999 Or Soil_Moisture_100cm <> -99999 Then
                    'check value
                    'groupe 7
                    s = s & " " & "77777"
                    If Soil_Moisture_5cm <> -99999 Then
                        s = s & " " & "00" & Format(MyMath.round(Soil_Moisture_5cm, 0), "000")
                    Else
                        s = s & " " & "00///"
                    End If
                    If Soil_Moisture_10cm <> -99999 Then
                        s = s & " " & "10" & Format(MyMath.round(Soil_Moisture_10cm, 0), "000")
                    Else
                        s = s & " " & "10///"
                    End If
                    If Soil_Moisture_20cm <> -99999 Then
                        s = s & " " & "20" & Format(MyMath.round(Soil_Moisture_20cm, 0), "000")
                    Else
                        s = s & " " & "20///"
                    End If
                    If Soil_Moisture_30cm <> -99999 Then
                        s = s & " " & "30" & Format(MyMath.round(Soil_Moisture_30cm, 0), "000")
                    Else
                        s = s & " " & "30///"
                    End If
                    If Soil_Moisture_50cm <> -99999 Then
                        s = s & " " & "50" & Format(MyMath.round(Soil_Moisture_50cm, 0), "000")
                    Else
                        s = s & " " & "50///"
                    End If
                    If Soil_Moisture_70cm <> -99999 Then
                        s = s & " " & "70" & Format(MyMath.round(Soil_Moisture_70cm, 0), "000")
                    Else
                        s = s & " " & "70///"
                    End If
                    If Soil_Moisture_100cm <> -99999 Then
                        s = s & " " & "99" & Format(MyMath.round(Soil_Moisture_100cm, 0), "000")
                    Else
                        s = s & " " & "99///"
                    End If
                End If
            End If
            Return s
        Catch ex As Exception
            ' Any exception in building the text ends here, so callers must check for this marker
            ' rather than expect a partial report.
            Return "REP???"
        End Try
    End Function
    ''' <summary>
    ''' Set only by DecodeReport, from the presence of a three-character token beginning with "CC".
    ''' </summary>
    Public ReadOnly Property isCorrection() As Boolean
        Get
            Return _iscorrection
        End Get
    End Property
    '    StationID 
    Public ReadOnly Property StationID() As String
        Get
            Return _station_id
        End Get
    End Property
    ''' <summary>
    ''' Splits the text into tokens and reads them in report order, keeping a cursor i. The first
    ''' groups are read at fixed positions, and later ones are recognised by their leading
    ''' characters and, in places, by the hour in _time. Every step that advances i exits as soon as
    ''' the tokens run out, leaving the remaining fields at their previous values. Any exception,
    ''' such as Substring on a token that is too short, is caught with a Beep, and everything filled
    ''' so far is kept.
    ''' </summary>
    Public Sub DecodeReport(ByVal report As String)
        Try
            ' The separators are CR, LF, space and "=", and empty entries are removed. For
            ' example, "AAXX 05061\r\n=" yields the tokens "AAXX" and "05061".
            Dim list As List(Of String) = (report.Split((vbCrLf & " =").ToCharArray, System.StringSplitOptions.RemoveEmptyEntries)).ToList
            _iscorrection = list.Any(Function(a) (a.Length = 3 AndAlso a.Substring(0, 2) = "CC"))
            ' If the "SMIR" token is the last one, reading the next item throws, and the whole
            ' decode stops at the catch.
            Dim ssmirir As Integer = list.FindIndex(Function(a) a.Contains("SMIR"))
            Dim aaxx As Integer = list.FindIndex(Function(a) a.Contains("AAXX"))
            If ssmirir >= 0 Then
                _station_id = list.Item(ssmirir + 1)
            End If
            ' When AAXX is found, the tokens before it are removed, so the date-time token sits at
            ' index 1 and the station code at index 2. For example, "05061" gives Day 5, Time 6
            ' and iw 1, and setting Time also picks _iR. Without AAXX, two placeholder tokens are
            ' inserted so that a report starting with the station code still lines up, and Day,
            ' Time and iw keep their previous values.
            If aaxx >= 0 Then
                list.RemoveRange(0, aaxx)
                'day Hour dataSet Accuracy
                Day = Val(list.Item(1).Substring(0, 2))
                Time = Val(list.Item(1).Substring(2, 2))
                iw = Val(list.Item(1).Substring(4, 1))
            Else
                list.InsertRange(0, {"/////", "/////"})
            End If

            StationCode = list.Item(2)
            ' The _iRixhVV token is split as 1, 1, 1 and 2 characters. The Nddff token gives N (1
            ' character), dd (2 characters with "0" appended) and ff (2 characters). For example,
            ' "81620" gives "8", "160" and "20".
            _iRixhVV.AutoFill(list.Item(3).Substring(0, 1), list.Item(3).Substring(1, 1), list.Item(3).Substring(2, 1), list.Item(3).Substring(3, 2))
            _Nddff.AutoFill(list.Item(4).Substring(0, 1), list.Item(4).Substring(1, 2) & "0", list.Item(4).Substring(3, 2))
            Dim i As Integer = 5
            ' A ff of "99" means the next token is the 00fff group, whose characters 2 to 4 are
            ' taken.
            If _Nddff._ff.Value = "99" Then
                _00fff.AutoFill(list.Item(i).Substring(2, 3))
                i += 1
                If i >= list.Count Then Exit Sub
            End If
            ' The temperature groups pass the sign character separately and the three digits
            ' divided by 10; all slashes pass "". For example, "10123" gives sign "0" and 12.3.
            _1snTTT.AutoFill(list.Item(i).Substring(1, 1), IIf(list.Item(i).Substring(2, 3).Replace("/", "") = "", "", Val(list.Item(i).Substring(2, 3)) / 10))
            i += 1
            If i >= list.Count Then Exit Sub
            _2snTdTdTd.AutoFill(list.Item(i).Substring(1, 1), IIf(list.Item(i).Substring(2, 3).Replace("/", "") = "", "", Val(list.Item(i).Substring(2, 3)) / 10))
            i += 1
            If i >= list.Count Then Exit Sub
            ' The pressure groups pass their four digits divided by 10, so "41013" gives 101.3.
            ' All slashes pass "".
            _3P0P0P0P0.AutoFill(IIf(list.Item(i).Substring(1, 4).Replace("/", "") = "", "", Val(list.Item(i).Substring(1, 4)) / 10))
            i += 1
            If i >= list.Count Then Exit Sub
            _4PPPP.AutoFill(IIf(list.Item(i).Substring(1, 4).Replace("/", "") = "", "", Val(list.Item(i).Substring(1, 4)) / 10))
            i += 1
            If i >= list.Count Then Exit Sub
            ' Passes the _a character and the change in tenths divided by 10, so "52015" gives "2"
            ' and 1.5.
            _5appp.AutoFill(list.Item(i).Substring(1, 1), IIf(list.Item(i).Substring(2, 3).Replace("/", "") = "", "", Val(list.Item(i).Substring(2, 3)) / 10))
            i += 1
            If i >= list.Count Then Exit Sub
            'section1
            'fix
            If _iRixhVV._iR.Value = "1" AndAlso (_time Mod 6) = 0 AndAlso list.Item(i)(0) = "6" AndAlso list.Item(i) <> "66666" Then
                _6RRRtR.AutoFill(list.Item(i).Substring(1, 3), list.Item(i).Substring(4, 1))
                i += 1
                If i >= list.Count Then Exit Sub
            End If
            '7wwW1W2 
            If list.Item(i)(0) = "7" AndAlso list.Item(i) <> "77777" Then
                If _iRixhVV._ix.Value = "1" Then
                    _7wwW1W2.AutoFill(list.Item(i).Substring(1, 2), list.Item(i).Substring(3, 1), list.Item(i).Substring(4, 1))
                    i += 1
                    If i >= list.Count Then Exit Sub
                ElseIf _iRixhVV._ix.Value = "4" Then
                    _7wawaWa1Wa2.AutoFill(list.Item(i).Substring(1, 2), list.Item(i).Substring(3, 1), list.Item(i).Substring(4, 1))
                    i += 1
                    If i >= list.Count Then Exit Sub
                End If

            End If
            '8NhCLCMCH 
            If list.Item(i)(0) = "8" Then
                ' Fills the section-1 cloud group with four single characters.
                _8NhCLCMCH.AutoFill(list.Item(i).Substring(1, 1), list.Item(i).Substring(2, 1), list.Item(i).Substring(3, 1), list.Item(i).Substring(4, 1))
                i += 1
                If i >= list.Count Then Exit Sub
            End If
            '9GGgg 
            If list.Item(i)(0) = "9" Then
                ' Fills the 9GGgg group with two two-character parts.
                _9GGgg.AutoFill(list.Item(i).Substring(1, 2), list.Item(i).Substring(3, 2))
                i += 1
                If i >= list.Count Then Exit Sub
            End If
            ' Ds and vs are the fourth and fifth characters of the "222" token. Each following
            ' sub-group is recognised by its leading digit in a fixed order. The "333" and "555"
            ' exclusions keep section markers from being taken as 3 or 5 sub-groups.
            If list.Item(i).Substring(0, 3) = "222" Then
                Section_2.Ds_TrueDirectionOfResultantDisplacementOfTheShipDuringTheThreeHoursPrecedingTheTimeOfObservation = list.Item(i)(3)
                Section_2.vs_ShipsAverageSpeedMadeGoodDuringTheThreeHoursPrecedingTheTimeOfObservation = list.Item(i)(4)
                i += 1
                If i >= list.Count Then Exit Sub
                If list.Item(i)(0) = "0" Then
                    Section_2.ssTwTwTw_SignAndTypeAndSeaSurfaceTemperature = list.Item(i).Substring(1)
                    i += 1
                    If i >= list.Count Then Exit Sub
                End If
                If list.Item(i)(0) = "1" Then
                    Section_2.PwaPwa_PeriodOfWavesObtainedByInstrumentalMethodsInSeconds = list.Item(i).Substring(1, 2)
                    Section_2.HwaHwa_HeightOfWavesObtainedByInstrumentalMethodsInUnitsOfHalfMetre = list.Item(i).Substring(3, 2)
                    i += 1
                    If i >= list.Count Then Exit Sub
                End If
                If list.Item(i)(0) = "2" Then
                    Section_2.PwPw_PeriodOfWindWavesInSeconds = list.Item(i).Substring(1, 2)
                    Section_2.HwHw_HeightOfWindWavesInUnitsOfHalfMetre = list.Item(i).Substring(3, 2)
                    i += 1
                    If i >= list.Count Then Exit Sub
                End If
                If list.Item(i)(0) = "3" AndAlso list.Item(i) <> "333" Then
                    Section_2.dw1dw1_TrueDirectionInTensOfDegreesFromWhichSwellWavesAreComing = list.Item(i).Substring(1, 2)
                    Section_2.dw2dw2_TrueDirectionInTensOfDegreesFromWhichSwellWavesAreComing = list.Item(i).Substring(3, 2)
                    i += 1
                    If i >= list.Count Then Exit Sub
                End If
                If list.Item(i)(0) = "4" Then
                    Section_2.Pw1Pw1_PeriodOfSwellWavesInSeconds = list.Item(i).Substring(1, 2)
                    Section_2.Hw1Hw1_HeightOfSwellWavesInUnitsOfHalfMetre = list.Item(i).Substring(3, 2)
                    i += 1
                    If i >= list.Count Then Exit Sub
                End If
                If list.Item(i)(0) = "5" AndAlso list.Item(i) <> "555" Then
                    Section_2.Pw2Pw2_PeriodOfSwellWavesInSeconds = list.Item(i).Substring(1, 2)
                    Section_2.Hw2Hw2_HeightOfSwellWavesInUnitsOfHalfMetre = list.Item(i).Substring(3, 2)
                    i += 1
                    If i >= list.Count Then Exit Sub
                End If
                If list.Item(i).Substring(0, 2) = "70" Then
                    Section_2.HwaHwaHwa_HeightOfWavesObtainedByInstrumentalMethodsInUnitsOfTenthOfMetre = list.Item(i).Substring(2)
                    i += 1
                    If i >= list.Count Then Exit Sub
                End If
                If list.Item(i)(0) = "8" Then
                    Section_2.swTbTbTb_SignAndTypeAndWetBulbTemperatureInTenthsOfDegreesCelsius = list.Item(i).Substring(1)
                    i += 1
                    If i >= list.Count Then Exit Sub
                End If

            End If
            '3
            If list.Item(i) = "333" Then
                i += 1
                If i >= list.Count Then Exit Sub
                'fix
                If _time = 3 AndAlso list.Item(i)(0) = "2" Then
                    _2snTnTnTn.AutoFill(list.Item(i).Substring(1, 1), IIf(list.Item(i).Substring(2, 3).Replace("/", "") = "", "", Val(list.Item(i).Substring(2, 3)) / 10))
                    i += 1
                    If i >= list.Count Then Exit Sub
                End If
                ' At hour 6 the 3 group is split as 1, 1 and 2 characters. A following 4 group is
                ' read only when the decoded _E is blank, matching GenerateReport's rule. Then
                ' optional 5 and 7 groups follow, with the "555" and "77777" markers excluded.
                If _time = 6 AndAlso list.Item(i)(0) = "3" Then
                    _3ESnTgTg.AutoFill(list.Item(i).Substring(1, 1), list.Item(i).Substring(2, 1), list.Item(i).Substring(3, 2))
                    i += 1
                    If i >= list.Count Then Exit Sub
                    If _3ESnTgTg._E.Value.Replace("/", "") = "" AndAlso list.Item(i)(0) = "4" Then
                        _4E_prime_sss.AutoFill(list.Item(i).Substring(1, 1), list.Item(i).Substring(2, 3))
                        i += 1
                        If i >= list.Count Then Exit Sub
                    End If
                    If list.Item(i)(0) = "5" AndAlso list.Item(i) <> "555" Then
                        _5EEEiE.AutoFill(list.Item(i).Substring(1, 3), list.Item(i).Substring(4, 1))
                        i += 1
                        If i >= list.Count Then Exit Sub
                    End If
                    If list.Item(i)(0) = "7" AndAlso list.Item(i) <> "77777" Then
                        _7R24R24R24R24.AutoFill(list.Item(i).Substring(1, 4))
                        i += 1
                        If i >= list.Count Then Exit Sub
                    End If
                End If
                If _time = 15 AndAlso list.Item(i)(0) = "1" Then
                    _1snTxTxTx.AutoFill(list.Item(i).Substring(1, 1), IIf(list.Item(i).Substring(2, 3).Replace("/", "") = "", "", Val(list.Item(i).Substring(2, 3)) / 10))
                    i += 1
                    If i >= list.Count Then Exit Sub
                End If
                'odak2
                If _time = 18 Then
                    ' At hour 18 the radiation groups are expected in the same order
                    ' GenerateReport writes them. Each one goes through SetParameter with slashes
                    ' removed, so an all-slash group is recorded in _values but leaves its field
                    ' unset.
                    If list.Item(i).Substring(0, 2) = "55" AndAlso list.Item(i) <> "555" Then
                        _55SSS.AutoFill(list.Item(i).Substring(2, 3))
                        i += 1
                        If i >= list.Count Then Exit Sub
                    End If
                    If list.Item(i)(0) = "0" Then
                        SetParameter(SynopParameters.PositiveNetRadiation, list.Item(i).Substring(1).Replace("/", ""))
                        i += 1
                        If i >= list.Count Then Exit Sub
                    End If
                    If list.Item(i)(0) = "1" Then
                        SetParameter(SynopParameters.NegativeNetRadiation, list.Item(i).Substring(1).Replace("/", ""))
                        i += 1
                        If i >= list.Count Then Exit Sub
                    End If
                    ' The token is recognised by comparing its first character with the group's
                    ' current _J5.Value, so detection depends on what that group already holds.
                    ' The group is then refilled with "2" and the digits after the first character
                    ' as a number.
                    If list.Item(i)(0) = _J5F24F24F24F24._J5.Value Then
                        'Global_Solar_Radiation
                        _J5F24F24F24F24.AutoFill("2", IIf(list.Item(i).Substring(1).Replace("/", "") = "", "", Val(list.Item(i).Substring(1))))
                        i += 1
                        If i >= list.Count Then Exit Sub
                    End If
                    If list.Item(i)(0) = "3" Then
                        SetParameter(SynopParameters.DiffusedSolarRadiation, list.Item(i).Substring(1).Replace("/", ""))
                        i += 1
                        If i >= list.Count Then Exit Sub
                    End If
                    If list.Item(i)(0) = "4" Then
                        SetParameter(SynopParameters.DownwardLongwaveRadiation, list.Item(i).Substring(1).Replace("/", ""))
                        i += 1
                        If i >= list.Count Then Exit Sub
                    End If
                    If list.Item(i)(0) = "5" AndAlso list.Item(i) <> "555" Then
                        SetParameter(SynopParameters.UpwardLongwaveRadiation, list.Item(i).Substring(1).Replace("/", ""))
                        i += 1
                        If i >= list.Count Then Exit Sub
                    End If
                    If list.Item(i)(0) = "6" AndAlso list.Item(i) <> "66666" Then
                        SetParameter(SynopParameters.ShortwaveRadiation, list.Item(i).Substring(1).Replace("/", ""))
                        i += 1
                        If i >= list.Count Then Exit Sub
                    End If
                    ' The 55507 and 55508 markers are each followed by a "5" group carrying the
                    ' value. A marker without that group is consumed and leaves the value unset.
                    If list.Item(i) = "55507" Then
                        i += 1
                        If i >= list.Count Then Exit Sub
                        If list.Item(i)(0) = "5" AndAlso list.Item(i) <> "555" Then
                            SetParameter(SynopParameters.NetShortwaveRadiation, list.Item(i).Substring(1).Replace("/", ""))
                            i += 1
                            If i >= list.Count Then Exit Sub
                        End If
                    End If
                    If list.Item(i) = "55508" Then
                        i += 1
                        If i >= list.Count Then Exit Sub
                        If list.Item(i)(0) = "5" AndAlso list.Item(i) <> "555" Then
                            SetParameter(SynopParameters.DirectSolarRadiation, list.Item(i).Substring(1).Replace("/", ""))
                            i += 1
                            If i >= list.Count Then Exit Sub
                        End If
                    End If
                End If
                If list.Item(i)(0) = "8" Then
                    ' Up to four cloud-layer tokens are read in sequence, each split as 1, 1 and 2
                    ' characters. The first token that does not start with "8" ends the run.
                    _8NsChshs_1.AutoFill(list.Item(i).Substring(1, 1), list.Item(i).Substring(2, 1), list.Item(i).Substring(3, 2))
                    i += 1
                    If i >= list.Count Then Exit Sub
                    If list.Item(i)(0) = "8" Then
                        _8NsChshs_2.AutoFill(list.Item(i).Substring(1, 1), list.Item(i).Substring(2, 1), list.Item(i).Substring(3, 2))
                        i += 1
                        If i >= list.Count Then Exit Sub
                        '_8NsChshs_3
                        If list.Item(i)(0) = "8" Then
                            _8NsChshs_3.AutoFill(list.Item(i).Substring(1, 1), list.Item(i).Substring(2, 1), list.Item(i).Substring(3, 2))
                            i += 1
                            If i >= list.Count Then Exit Sub
                            '_8NsChshs_4
                            If list.Item(i)(0) = "8" Then
                                _8NsChshs_4.AutoFill(list.Item(i).Substring(1, 1), list.Item(i).Substring(2, 1), list.Item(i).Substring(3, 2))
                                i += 1
                                If i >= list.Count Then Exit Sub
                            End If
                        End If
                    End If
                End If
            End If
            'fix
            '5----------
            If list.Item(i) = "555" Then
                i += 1
                If i >= list.Count Then Exit Sub
                ' Unlike the section-1 temperatures, this group passes its three digits as text,
                ' without dividing by 10.
                If list.Item(i)(0) = "1" Then
                    _9snTwTwTw.AutoFill(list.Item(i).Substring(1, 1), list.Item(i).Substring(2, 3))
                    i += 1
                    If i >= list.Count Then Exit Sub
                End If
                ' The "29" group's three characters go to RelativeHumidity with slashes removed,
                ' so "29///" records an empty value and leaves the humidity unset.
                If list.Item(i).Substring(0, 2) = "29" Then
                    SetParameter(SynopParameters.RelativeHumidity, list.Item(i).Substring(2, 3).Replace("/", ""))
                    i += 1
                    If i >= list.Count Then Exit Sub
                End If
                If _time = 21 Then
                    'fix
                    If list.Item(i)(0) = "3" Then
                        ' At hour 21 the direction digits get a "0" appended, so "32723" gives
                        ' "270" and "23". All-slash parts pass "".
                        SetParameter(SynopParameters.WindDirectionMax24h, IIf(list.Item(i).Substring(1, 2).Replace("/", "") = "", "", list.Item(i).Substring(1, 2) & "0"))
                        SetParameter(SynopParameters.WindSpeedMax24h, list.Item(i).Substring(3, 2).Replace("/", ""))
                        i += 1
                        If i >= list.Count Then Exit Sub
                    End If
                    If list.Item(i)(0) = "4" Then
                        SetParameter(SynopParameters.WindDirectionGust24h, IIf(list.Item(i).Substring(1, 2).Replace("/", "") = "", "", list.Item(i).Substring(1, 2) & "0"))
                        SetParameter(SynopParameters.WindSpeedGust24h, list.Item(i).Substring(3, 2).Replace("/", ""))
                        i += 1
                        If i >= list.Count Then Exit Sub
                    End If
                End If
            End If
            'section6---------------------------------
            If list.Item(i) = "66666" Then
                i += 1
                If i >= list.Count Then Exit Sub
                ' Each depth group is stored only when something other than slashes follows its
                ' prefix. A sign character of "1" negates the value, which is in tenths, so
                ' "01012" gives -1.2. The groups must appear in the order 0, 1, 2, 3, 5, 9; a
                ' missing depth is skipped, but a depth out of order is left unread.
                If list.Item(i)(0) = "0" Then
                    If list.Item(i).Substring(1).Replace("/", "") <> "" Then SetParameter(SynopParameters.SoilTemperature5cm, IIf(list.Item(i).Substring(1, 1) = "1", -1, 1) * Val(list.Item(i).Substring(2, 3)) / 10)
                    i += 1
                    If i >= list.Count Then Exit Sub
                End If

                If list.Item(i)(0) = "1" Then
                    If list.Item(i).Substring(1).Replace("/", "") <> "" Then SetParameter(SynopParameters.SoilTemperature10cm, IIf(list.Item(i).Substring(1, 1) = "1", -1, 1) * Val(list.Item(i).Substring(2, 3)) / 10)
                    i += 1
                    If i >= list.Count Then Exit Sub
                End If

                If list.Item(i)(0) = "2" Then
                    If list.Item(i).Substring(1).Replace("/", "") <> "" Then SetParameter(SynopParameters.SoilTemperature20cm, IIf(list.Item(i).Substring(1, 1) = "1", -1, 1) * Val(list.Item(i).Substring(2, 3)) / 10)
                    i += 1
                    If i >= list.Count Then Exit Sub
                End If

                If list.Item(i)(0) = "3" Then
                    If list.Item(i).Substring(1).Replace("/", "") <> "" Then SetParameter(SynopParameters.SoilTemperature30cm, IIf(list.Item(i).Substring(1, 1) = "1", -1, 1) * Val(list.Item(i).Substring(2, 3)) / 10)
                    i += 1
                    If i >= list.Count Then Exit Sub
                End If

                If list.Item(i)(0) = "5" Then
                    If list.Item(i).Substring(1).Replace("/", "") <> "" Then SetParameter(SynopParameters.SoilTemperature50cm, IIf(list.Item(i).Substring(1, 1) = "1", -1, 1) * Val(list.Item(i).Substring(2, 3)) / 10)
                    i += 1
                    If i >= list.Count Then Exit Sub
                End If

                If list.Item(i)(0) = "9" Then
                    If list.Item(i).Substring(1).Replace("/", "") <> "" Then SetParameter(SynopParameters.SoilTemperature100cm, IIf(list.Item(i).Substring(1, 1) = "1", -1, 1) * Val(list.Item(i).Substring(2, 3)) / 10)
                    i += 1
                    If i >= list.Count Then Exit Sub
                End If
            End If
            If list.Item(i) = "77777" Then
                i += 1
                If i >= list.Count Then Exit Sub
                ' The two-character prefixes must come in the order 00, 10, 20, 30, 50, 70, 99.
                ' The rest of the token is passed as text, so "00023" hands "023" to SetParameter,
                ' which turns it into 23.
                If list.Item(i).Substring(0, 2) = "00" Then
                    If list.Item(i).Substring(2).Replace("/", "") <> "" Then SetParameter(SynopParameters.SoilMoisture5cm, list.Item(i).Substring(2))
                    i += 1
                    If i >= list.Count Then Exit Sub
                End If
                If list.Item(i).Substring(0, 2) = "10" Then
                    If list.Item(i).Substring(2).Replace("/", "") <> "" Then SetParameter(SynopParameters.SoilMoisture10cm, list.Item(i).Substring(2))
                    i += 1
                    If i >= list.Count Then Exit Sub
                End If
                If list.Item(i).Substring(0, 2) = "20" Then
                    If list.Item(i).Substring(2).Replace("/", "") <> "" Then SetParameter(SynopParameters.SoilMoisture20cm, list.Item(i).Substring(2))
                    i += 1
                    If i >= list.Count Then Exit Sub
                End If
                If list.Item(i).Substring(0, 2) = "30" Then
                    If list.Item(i).Substring(2).Replace("/", "") <> "" Then SetParameter(SynopParameters.SoilMoisture30cm, list.Item(i).Substring(2))
                    i += 1
                    If i >= list.Count Then Exit Sub
                End If
                If list.Item(i).Substring(0, 2) = "50" Then
                    If list.Item(i).Substring(2).Replace("/", "") <> "" Then SetParameter(SynopParameters.SoilMoisture50cm, list.Item(i).Substring(2))
                    i += 1
                    If i >= list.Count Then Exit Sub
                End If
                If list.Item(i).Substring(0, 2) = "70" Then
                    If list.Item(i).Substring(2).Replace("/", "") <> "" Then SetParameter(SynopParameters.SoilMoisture70cm, list.Item(i).Substring(2))
                    i += 1
                    If i >= list.Count Then Exit Sub
                End If
                If list.Item(i).Substring(0, 2) = "99" Then
                    If list.Item(i).Substring(2).Replace("/", "") <> "" Then SetParameter(SynopParameters.SoilMoisture100cm, list.Item(i).Substring(2))
                    i += 1
                    If i >= list.Count Then Exit Sub
                End If
            End If
        Catch ex As Exception
            ' Any exception ends the decode at this point, and fields filled before it keep their
            ' new values.
            Beep()
        End Try
    End Sub
    ''' <summary>
    ''' The tests are ordered, and the first match wins. The special inputs 1097, 1098 and 1099 map
    ''' straight to "97", "98" and "99". Negative values give "99" and zero gives "00". Values below
    ''' 0.1 give "97", and values rounding to 0.1..0.6 at one decimal give "91" to "96". Otherwise
    ''' an amount rounding to 55 or less is written as two digits, up to 400 as tens plus 50, and
    ''' anything larger as "98". For example, 30 gives "30" and 120 gives 12 + 50 = "62".
    ''' </summary>
    Private Function _get_fresh_snow() As String
        If Fresh_Snow = 1097 Then
            'Snow depth exceeded 996 cm.
            'Describing language: See Code table 3739.
            Return "97"
        ElseIf Fresh_Snow = 1098 Then
            'Snow cover of unknown thickness, more than 0 but less than 0.5 cm.
            'Describing language: See Code table 3739.
            Return "98"
        ElseIf Fresh_Snow = 1099 Then
            'Snow depth cannot be estimated because of drifting.
            'Describing language: See Code table 3739.
            Return "99"
        ElseIf Fresh_Snow < 0 Then
            Return "99"
        ElseIf Fresh_Snow = 0 Then
            Return "00"
        ElseIf Fresh_Snow < 0.1F Then
            'Snow depth less than 0.5 cm.
            'Describing language: See Code table 3739.
            Return "97"
        ElseIf CSng(MyMath.round(Fresh_Snow, 1)) = 0.1F Then
            Return "91"
        ElseIf CSng(MyMath.round(Fresh_Snow, 1)) = 0.2F Then
            'Describing language: See Code table 0975.
            'Snow coverage less than one half.
            Return "92"
        ElseIf CSng(MyMath.round(Fresh_Snow, 1)) = 0.3F Then
            'Describing language: See Code table 0975.
            'Snow coverage half or more.
            Return "93"
        ElseIf CSng(MyMath.round(Fresh_Snow, 1)) = 0.4F Then
            'Describing language: See Code table 0975.
            'Completely covered with snow of depth of less than 10 cm (4 inches).
            Return "94"
        ElseIf CSng(MyMath.round(Fresh_Snow, 1)) = 0.5F Then
            'Describing language: See Code table 0975.
            'Completely covered with snow of depth from 10 to 30 cm (4 to 12 inches).
            Return "95"
        ElseIf CSng(MyMath.round(Fresh_Snow, 1)) = 0.6F Then
            'Describing language: See Code table 0975.
            'Completely covered with snow of depth over 30 cm (12 inches).
            Return "96"
        ElseIf CSng(MyMath.round(Fresh_Snow, 0)) <= 55 Then
            Return Format(CInt(MyMath.round(Fresh_Snow, 0)), "00")
        ElseIf Fresh_Snow <= 400 Then
            Return Format(CInt(MyMath.round(Fresh_Snow / 10, 0)) + 50, "00")
        Else
            Return "98"
        End If
    End Function

    ''' <summary>
    ''' Records the raw value and its bounds first, replacing any earlier entry for the parameter,
    ''' so QC_Check always sees the latest call even when the value is then rejected. An
    ''' out-of-range value or a blank or sentinel value returns before the dispatch and leaves the
    ''' target field unchanged. For example, SetParameter(AirTemperature, "23.46") rounds to 23.5
    ''' and the AirTemperature setter refills _1snTTT.
    ''' </summary>
    Public Sub SetParameter(ByVal parameter As SynopParameters, ByVal value As Object, Optional ByVal minimum As Object = Nothing, Optional ByVal maximum As Object = Nothing)
        If _ranges.ContainsKey(parameter) Then _ranges.Remove(parameter)
        If _values.ContainsKey(parameter) Then _values.Remove(parameter)
        _ranges.Add(parameter, New KeyValuePair(Of Object, Object)(minimum, maximum))
        _values.Add(parameter, value)
        Try
            ' WindSpeed is never range-checked here; a value of 99 or more is only logged. Every
            ' other parameter uses Val on the value and on its bounds. A conversion error is
            ' logged, and execution carries on to the sentinel test.
            If parameter = SynopParameters.WindSpeed Then
                If value >= 99 Then
                    WriteLog("SetParameter =WindSpeed_mps")
                End If
            Else
                If minimum IsNot Nothing AndAlso Val(value) < Val(minimum) Then
                    Exit Sub
                ElseIf maximum IsNot Nothing AndAlso Val(value) > Val(maximum) Then
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            WriteLog("SetParameter err" & ex.Message)
        End Try
        ' Blank text and the sentinel numbers -9999, -99999 and -999999 stop here. This is how
        ' DecodeReport's all-slash groups, passed as "", leave fields unset.
        If value Is Nothing OrElse CStr(value).Trim = "" OrElse (Val(value) = -9999 OrElse Val(value) = -99999 OrElse Val(value) = -999999 OrElse Single.IsNaN(Val(value)) OrElse Double.IsNaN(Val(value))) Then
            Exit Sub
        End If
        Select Case parameter
            ' Cases that feed one field of a group pass the value in that field's slot and empty
            ' strings in the others.
            Case SynopParameters.WindSpeedUnit_iw
                iw = Val(value)
            Case SynopParameters.PressureTendencyCharacteristic_a
                _5appp.AutoFill(value, "")
            Case SynopParameters.PressureTendencyChange_ppp
                _5appp.AutoFill("", value)
            Case SynopParameters.GroundStatus_E
                _3ESnTgTg.AutoFill(value, "", "")
            Case SynopParameters.RainReport_iR
                _iRixhVV.AutoFill(value, "", "", "")
            Case SynopParameters.StationType_ix
                _iRixhVV.AutoFill("", value, "", "")
            Case SynopParameters.HeightOfBaseCloud_h
                _iRixhVV.AutoFill("", "", value, "")
            Case SynopParameters.CloudCoverage_N
                _Nddff.AutoFill(value, "", "")
            Case SynopParameters.EvaporationInstrument_iE
                _5EEEiE._iE.Value = value
            Case SynopParameters.CloudsGroup8_Nh
                _8NhCLCMCH.AutoFill(value, "", "", "")
            Case SynopParameters.CloudsGroup8_CL
                _8NhCLCMCH.AutoFill("", value, "", "")
            Case SynopParameters.CloudsGroup8_CM
                _8NhCLCMCH.AutoFill("", "", value, "")
            Case SynopParameters.CloudsGroup8_CH
                _8NhCLCMCH.AutoFill("", "", "", value)
            Case SynopParameters.ExtendedCloudCoverage_1_Ns
                _8NsChshs_1.AutoFill(value, "", "")
            ' The rounded value goes through the Time setter, so the _iR digit is re-chosen from
            ' the new hour.
            Case SynopParameters.Day
                Day = MyMath.round(Val(value), 0)
            Case SynopParameters.Time
                Time = MyMath.round(Val(value), 0)
            Case SynopParameters.StationCode
                StationCode = value
            ' WindSpeed and WindDirection are Integer properties, so the value rounded to one
            ' decimal is converted again to a whole number on assignment. Both setters then update
            ' the Nddff group, and, for speeds above 99, the 00fff group as well.
            Case SynopParameters.WindSpeed
                WindSpeed = MyMath.round(Val(value), 1)
            Case SynopParameters.WindDirection
                WindDirection = MyMath.round(Val(value), 1)
            Case SynopParameters.AirTemperature
                AirTemperature = MyMath.round(Val(value), 1)
            Case SynopParameters.AirPressure
                AirPressure = MyMath.round(Val(value), 1)
            Case SynopParameters.TotalRadiation
                TotalRadiation = MyMath.round(Val(value), 1)
            ' A "TR" value, in any letter case, is stored as 990 for six hours and 999.9 for 24
            ' hours. Any other text goes through Val and is rounded to one decimal.
            Case SynopParameters.Precipitation_6h
                If value.ToString.ToUpper = "TR" Then
                    Precipitation_6 = 990
                Else
                    Precipitation_6 = MyMath.round(Val(value), 1)
                End If
            Case SynopParameters.Precipitation_24h
                If value.ToString.ToUpper = "TR" Then
                    Precipitation_24 = 999.9
                Else
                    Precipitation_24 = MyMath.round(Val(value), 1)
                End If
            Case SynopParameters.SurfaceTemperature
                SurfaceTemperature = Val(value)
            Case SynopParameters.DewPoint
                ' With Option Compare Text, "nan" in any letter case is also matched here.
                If value = "NaN" Then
                    DewPoint = 99999
                Else
                    DewPoint = MyMath.round(Val(value), 1)
                End If
            Case SynopParameters.WetTemperature
                If value = "NaN" Then
                    WetTemperature = 99999
                Else
                    WetTemperature = MyMath.round(Val(value), 1)
                End If
            Case SynopParameters.QFF
                QFF = MyMath.round(Val(value), 1)
            Case SynopParameters.Evaporation
                Evaporation = MyMath.round(Val(value), 1)
            Case SynopParameters.MinTemperature
                MinTemperature = MyMath.round(Val(value), 1)
            Case SynopParameters.MaxTemperature
                MaxTemperature = MyMath.round(Val(value), 1)
            Case SynopParameters.AirPressure_1h
                AirPressure_1h = MyMath.round(Val(value), 1)
            Case SynopParameters.AirPressure_2h
                AirPressure_2h = MyMath.round(Val(value), 1)
            Case SynopParameters.AirPressure_3h
                AirPressure_3h = MyMath.round(Val(value), 1)
            Case SynopParameters.RelativeHumidity
                _relativeHumidity = MyMath.round(Val(value), 1)
            ' Horizontal visibility goes into the fourth slot of _iRixhVV unchanged.
            Case SynopParameters.HorizontalVisibility
                _iRixhVV.AutoFill("", "", "", value)
            ' Weather values are written into both 7 groups, and _ix later decides which one is
            ' emitted or decoded.
            Case SynopParameters.PresentWeather
                _7wwW1W2.AutoFill(value, "", "")
                _7wawaWa1Wa2.AutoFill(value, "", "")
            Case SynopParameters.PastWeather1
                _7wwW1W2.AutoFill("", value, "")
                _7wawaWa1Wa2.AutoFill("", value, "")
            Case SynopParameters.PastWeather2
                _7wwW1W2.AutoFill("", "", value)
                _7wawaWa1Wa2.AutoFill("", "", value)
            Case SynopParameters.GroundStatus_E_prime
                _4E_prime_sss.AutoFill(value, "")
            Case SynopParameters.SnowHeight
                _4E_prime_sss.AutoFill("", value)
            Case SynopParameters.TotalSunshine
                _55SSS.AutoFill(value)
            ' Sets _Ns to 9 and picks _hshs from the value band. For example, 900 gives 900 \ 30 =
            ' 30, 3000 gives 50 + 10 = 60, 15000 gives 74 + 10 = 84, and anything above 21000
            ' gives 89. A negative value matches no band, so _Ns changes but _hshs keeps its old
            ' value.
            Case SynopParameters.VerticalVisibility
                _8NsChshs_1._Ns.Value = 9
                Select Case Val(value)
                    Case 0 To 1799
                        _8NsChshs_1._hshs.Value = Math.Min(50, Val(value) \ 30)
                    Case 1800 To 10499
                        _8NsChshs_1._hshs.Value = Math.Min(80, 50 + Val(value) \ 300)
                    Case 10500 To 21000
                        _8NsChshs_1._hshs.Value = Math.Min(88, 74 + Val(value) \ 1500)
                    Case Is > 21000
                        _8NsChshs_1._hshs.Value = 89
                End Select
            Case SynopParameters.PositiveNetRadiation
                Positive_Net_Radiation = MyMath.round(Val(value), 1)
            Case SynopParameters.NegativeNetRadiation
                Negative_Net_Radiation = MyMath.round(Val(value), 1)
            Case SynopParameters.GlobalSolarRadiation
                Global_Solar_Radiation = MyMath.round(Val(value), 1)
            Case SynopParameters.DiffusedSolarRadiation
                Diffused_Solar_Radiation = MyMath.round(Val(value), 1)
            Case SynopParameters.DownwardLongwaveRadiation
                Downward_Longwave_Radiation = MyMath.round(Val(value), 1)
            Case SynopParameters.UpwardLongwaveRadiation
                Upward_Longwave_Radiation = MyMath.round(Val(value), 1)
            Case SynopParameters.ShortwaveRadiation
                Shortwave_Radiation = MyMath.round(Val(value), 1)
            Case SynopParameters.NetShortwaveRadiation
                Net_Shortwave_Radiation = MyMath.round(Val(value), 1)
            Case SynopParameters.DirectSolarRadiation
                Direct_Solar_Radiation = MyMath.round(Val(value), 1)
            Case SynopParameters.WindDirectionMax24h
                Wind_Direction_Max_24h = MyMath.round(Val(value), 1)
            Case SynopParameters.WindSpeedMax24h
                Wind_Speed_Max_24h = MyMath.round(Val(value), 1)
            Case SynopParameters.WindDirectionGust24h
                Wind_Direction_Gust_24h = MyMath.round(Val(value), 1)
            Case SynopParameters.WindSpeedGust24h
                Wind_Speed_Gust_24h = MyMath.round(Val(value), 1)
            Case SynopParameters.SoilTemperature5cm
                Soil_Temp_5cm = MyMath.round(Val(value), 1)
            Case SynopParameters.SoilTemperature10cm
                Soil_Temp_10cm = MyMath.round(Val(value), 1)
            Case SynopParameters.SoilTemperature20cm
                Soil_Temp_20cm = MyMath.round(Val(value), 1)
            Case SynopParameters.SoilTemperature30cm
                Soil_Temp_30cm = MyMath.round(Val(value), 1)
            Case SynopParameters.SoilTemperature50cm
                Soil_Temp_50cm = MyMath.round(Val(value), 1)
            Case SynopParameters.SoilTemperature100cm
                Soil_Temp_100cm = MyMath.round(Val(value), 1)
            Case SynopParameters.SoilMoisture5cm
                Soil_Moisture_5cm = MyMath.round(Val(value), 1)
            Case SynopParameters.SoilMoisture10cm
                Soil_Moisture_10cm = MyMath.round(Val(value), 1)
            Case SynopParameters.SoilMoisture20cm
                Soil_Moisture_20cm = MyMath.round(Val(value), 1)
            Case SynopParameters.SoilMoisture30cm
                Soil_Moisture_30cm = MyMath.round(Val(value), 1)
            Case SynopParameters.SoilMoisture50cm
                Soil_Moisture_50cm = MyMath.round(Val(value), 1)
            Case SynopParameters.SoilMoisture70cm
                Soil_Moisture_70cm = MyMath.round(Val(value), 1)
            Case SynopParameters.SoilMoisture100cm
                Soil_Moisture_100cm = MyMath.round(Val(value), 1)
            Case SynopParameters.Fresh_Snow
                Fresh_Snow = Val(value)
            ' The Ds and vs cases store nothing. Those two Section_2 fields are filled by
            ' DecodeReport or by direct assignment.
            Case SynopParameters.Ds_TrueDirectionOfResultantDisplacementOfTheShipDuringTheThreeHoursPrecedingTheTimeOfObservation
                'ds
            Case SynopParameters.vs_ShipsAverageSpeedMadeGoodDuringTheThreeHoursPrecedingTheTimeOfObservation
                'vs
            Case SynopParameters.ssTwTwTw_SignAndTypeAndSeaSurfaceTemperature
                ' Section_2 fields take the value as given, and GenerateReport emits them only
                ' when they have the exact lengths it expects.
                Section_2.ssTwTwTw_SignAndTypeAndSeaSurfaceTemperature = value
            Case SynopParameters.PwaPwa_PeriodOfWavesObtainedByInstrumentalMethodsInSeconds
                Section_2.PwaPwa_PeriodOfWavesObtainedByInstrumentalMethodsInSeconds = value
            Case SynopParameters.HwaHwa_HeightOfWavesObtainedByInstrumentalMethodsInUnitsOfHalfMetre
                Section_2.HwaHwa_HeightOfWavesObtainedByInstrumentalMethodsInUnitsOfHalfMetre = value
            Case SynopParameters.PwPw_PeriodOfWindWavesInSeconds
                Section_2.PwPw_PeriodOfWindWavesInSeconds = value
            Case SynopParameters.HwHw_HeightOfWindWavesInUnitsOfHalfMetre
                Section_2.HwHw_HeightOfWindWavesInUnitsOfHalfMetre = value
            Case SynopParameters.dw1dw1_TrueDirectionInTensOfDegreesFromWhichSwellWavesAreComing
                Section_2.dw1dw1_TrueDirectionInTensOfDegreesFromWhichSwellWavesAreComing = value
            Case SynopParameters.dw2dw2_TrueDirectionInTensOfDegreesFromWhichSwellWavesAreComing
                Section_2.dw2dw2_TrueDirectionInTensOfDegreesFromWhichSwellWavesAreComing = value
            Case SynopParameters.Pw1Pw1_PeriodOfSwellWavesInSeconds
                Section_2.Pw1Pw1_PeriodOfSwellWavesInSeconds = value
            Case SynopParameters.Hw1Hw1_HeightOfSwellWavesInUnitsOfHalfMetre
                Section_2.Hw1Hw1_HeightOfSwellWavesInUnitsOfHalfMetre = value
            Case SynopParameters.Pw2Pw2_PeriodOfSwellWavesInSeconds
                Section_2.Pw2Pw2_PeriodOfSwellWavesInSeconds = value
            Case SynopParameters.Hw2Hw2_HeightOfSwellWavesInUnitsOfHalfMetre
                Section_2.Hw2Hw2_HeightOfSwellWavesInUnitsOfHalfMetre = value
            Case SynopParameters.HwaHwaHwa_HeightOfWavesObtainedByInstrumentalMethodsInUnitsOfTenthOfMetre
                Section_2.HwaHwaHwa_HeightOfWavesObtainedByInstrumentalMethodsInUnitsOfTenthOfMetre = value
            Case SynopParameters.swTbTbTb_SignAndTypeAndWetBulbTemperatureInTenthsOfDegreesCelsius
                Section_2.swTbTbTb_SignAndTypeAndWetBulbTemperatureInTenthsOfDegreesCelsius = value

        End Select
    End Sub
    '    WindSpeed 
    Public Property WindSpeed() As Integer Implements ISYNOP_IR.WindSpeed
        Get
            Return _windSpeed
        End Get
        Set(ByVal value As Integer)
            ' Speeds up to 99 go into ff. Larger speeds set ff to 99 and put the full value into
            ' fff; for example, 120 gives ff 99 and fff 120. A positive speed whose direction
            ' rounds to 0 tens sets WindDirection to 360, and that setter then writes dd 36.
            _windSpeed = value
            If _windSpeed <= 99 Then
                _Nddff._ff.Value = _windSpeed
            Else
                _Nddff._ff.Value = 99
                _00fff._fff.Value = _windSpeed
            End If
            If _windSpeed > 0 AndAlso MyMath.round(WindDirection / 10, 0) = 0 Then WindDirection = 360
        End Set
    End Property
    '    WindDirection 
    Public Property WindDirection() As Integer Implements ISYNOP_IR.WindDirection
        Get
            Return _windDirection
        End Get
        Set(ByVal value As Integer)
            ' dd is the direction in tens rounded by MyMath.round, so 274 gives 27. The
            ' calm-direction fix here reads the current _windSpeed, so the rule holds whichever of
            ' the two wind properties is set last.
            _windDirection = value
            _Nddff._dd.Value = MyMath.round(_windDirection / 10, 0)
            If _windSpeed > 0 AndAlso MyMath.round(_windDirection / 10, 0) = 0 Then _Nddff._dd.Value = 36
        End Set
    End Property
    '    AirTemperature 
    Public Property AirTemperature() As Single Implements ISYNOP_IR.AirTemperature
        Get
            Return _airTemperature
        End Get
        Set(ByVal value As Single)
            ' The group receives a blank sign slot and the temperature, and derives its own text
            ' from the temperature.
            _airTemperature = value
            _1snTTT.AutoFill("", _airTemperature)
        End Set
    End Property
    '    AirPressure 
    Public Property AirPressure() As Single Implements ISYNOP_IR.AirPressure
        Get
            Return _airPressure
        End Get
        Set(ByVal value As Single)
            ' A new current pressure also recomputes the tendency, because _set5appp uses it as
            ' the latest of its four points.
            _airPressure = value
            _3P0P0P0P0.AutoFill(_airPressure)
            _set5appp()
        End Set
    End Property
    '    TotalRadiation 
    Public Property TotalRadiation() As Integer Implements ISYNOP_IR.TotalRadiation
        Get
            Return _totalRadiation
        End Get
        Set(ByVal value As Integer)
            ' The group is always refilled with "2" as its leading value together with the
            ' radiation total.
            _totalRadiation = value
            _J5F24F24F24F24.AutoFill("2", _totalRadiation)
        End Set
    End Property
    '    Precipitation_6 
    Public Property Precipitation_6() As Single Implements ISYNOP_IR.Precipitation_6
        Get
            Return _precipitation_6
        End Get
        Set(ByVal value As Single)
            ' The sentinel is passed through to the group with 4 as its second argument, and any
            ' real amount is passed with 1.
            _precipitation_6 = value
            '6RRRtR
            If _precipitation_6 = -99999 Then
                _6RRRtR.AutoFill(_precipitation_6, 4)
            Else
                _6RRRtR.AutoFill(_precipitation_6, 1)
            End If
        End Set
    End Property
    '    Precipitation_24 
    Public Property Precipitation_24() As Single Implements ISYNOP_IR.Precipitation_24
        Get
            Return _precipitation_24
        End Get
        Set(ByVal value As Single)
            _precipitation_24 = value
            _7R24R24R24R24.AutoFill(_precipitation_24)
        End Set
    End Property
    '    SurfaceTemperature 
    Public Property SurfaceTemperature() As Single Implements ISYNOP_IR.SurfaceTemperature
        Get
            Return _surfaceTemperature
        End Get
        Set(ByVal value As Single)
            _surfaceTemperature = value
            _3ESnTgTg.AutoFill("", "", _surfaceTemperature)
        End Set
    End Property
    '    DewPoint 
    Public Property DewPoint() As Single Implements ISYNOP_IR.DewPoint
        Get
            Return _dewPoint
        End Get
        Set(ByVal value As Single)
            _dewPoint = value
            _2snTdTdTd.AutoFill("", _dewPoint)
        End Set
    End Property
    '    WetTemperature 
    Public Property WetTemperature() As Single Implements ISYNOP_IR.WetTemperature
        Get
            Return _wetTemperature
        End Get
        Set(ByVal value As Single)
            _wetTemperature = value
            _9snTwTwTw.AutoFill("", _wetTemperature)
        End Set
    End Property
    '    QFF 
    Public Property QFF() As Single Implements ISYNOP_IR.QFF
        Get
            Return _QFF
        End Get
        Set(ByVal value As Single)
            _QFF = value
            _4PPPP.AutoFill(_QFF)
        End Set
    End Property
    '    Evaporation 
    Public Property Evaporation() As Single Implements ISYNOP_IR.Evaporation
        Get
            Return _evaporation
        End Get
        Set(ByVal value As Single)
            ' A blank _iE defaults to "1"; otherwise the stored _iE is kept. Setting
            ' EvaporationInstrument_iE before Evaporation therefore keeps the chosen instrument.
            _evaporation = value
            If _5EEEiE._iE.Value = "" Then
                _5EEEiE.AutoFill(_evaporation, 1)
            Else
                _5EEEiE.AutoFill(_evaporation, _5EEEiE._iE.Value)
            End If
        End Set
    End Property
    '    RelativeHumidity 
    Public Property RelativeHumidity() As Single Implements ISYNOP_IR.RelativeHumidity
        Get
            Return _relativeHumidity
        End Get
        Set(ByVal value As Single)
            ' Stored only. GenerateReport writes it as the 29 group of section 555, and QC_Check
            ' compares it against the weather codes.
            _relativeHumidity = value
        End Set
    End Property
    '    MinTemperature 
    Public Property MinTemperature() As Single Implements ISYNOP_IR.MinTemperature
        Get
            Return _minTemperature
        End Get
        Set(ByVal value As Single)
            _minTemperature = value
            ' Fills the 2snTnTnTn group, which GenerateReport writes only at hour 3.
            _2snTnTnTn.AutoFill("", _minTemperature)
        End Set
    End Property
    '    MaxTemperature 
    Public Property MaxTemperature() As Single Implements ISYNOP_IR.MaxTemperature
        Get
            Return _maxTemperature
        End Get
        Set(ByVal value As Single)
            _maxTemperature = value
            ' Fills the 1snTxTxTx group, which GenerateReport writes only at hour 15.
            _1snTxTxTx.AutoFill("", _maxTemperature)
        End Set
    End Property
    '    AirPressure_1h 
    Public Property AirPressure_1h() As Single Implements ISYNOP_IR.AirPressure_1h
        Get
            Return _airPressure_1h
        End Get
        Set(ByVal value As Single)
            _airPressure_1h = value
            ' Each of the three history setters reruns _set5appp, so the tendency is recomputed
            ' after every assignment and settles once all four pressures are set.
            _set5appp()
        End Set
    End Property
    '    AirPressure_2h 
    Public Property AirPressure_2h() As Single Implements ISYNOP_IR.AirPressure_2h
        Get
            Return _airPressure_2h
        End Get
        Set(ByVal value As Single)
            _airPressure_2h = value
            _set5appp()
        End Set
    End Property
    '    AirPressure_3h 
    Public Property AirPressure_3h() As Single Implements ISYNOP_IR.AirPressure_3h
        Get
            Return _airPressure_3h
        End Get
        Set(ByVal value As Single)
            _airPressure_3h = value
            _set5appp()
        End Set
    End Property
    ''' <summary>
    ''' t1 to t4 run from three hours ago to now. The branches choose three of the four points for
    ''' _3point_a, depending on whether the middle readings lie between their neighbours and which
    ''' end step is smaller. The _a digit from that trend is used only when all four pressures are
    ''' set. With just the three-hour and current values, the digit is 2 for a rise, 7 for a fall
    ''' and 4 for no change. For example, 1010.0, 1010.5, 1011.0 and 1011.6 form a steady rise, so
    ''' the trend uses 1010.0, 1011.0 and 1011.6, giving steps of 10 and 6 tenths and the digit 2.
    ''' </summary>
    Public Sub _set5appp()
        Dim trend As Integer
        Dim t1 As Single = _airPressure_3h
        Dim t2 As Single = _airPressure_2h
        Dim t3 As Single = _airPressure_1h
        Dim t4 As Single = _airPressure
        If (t2 >= t1 AndAlso t2 <= t3) OrElse (t2 <= t1 AndAlso t2 >= t3) Then
            If (t3 >= t2 AndAlso t3 <= t4) OrElse (t3 <= t2 AndAlso t3 >= t4) Then
                If Math.Abs(t3 - t4) <= 0.1F Then
                    trend = _3point_a(t1, t3, t4)
                ElseIf Math.Abs(t1 - t2) <= 0.1F Then
                    trend = _3point_a(t1, t2, t4)
                Else
                    trend = _3point_a(t1, t3, t4)
                End If
            Else
                trend = _3point_a(t1, t3, t4)
            End If
        Else
            If (t3 >= t2 AndAlso t3 <= t4) OrElse (t3 <= t2 AndAlso t3 >= t4) Then
                trend = _3point_a(t1, t2, t4)
            ElseIf (t1 >= t4 AndAlso t2 >= t4) OrElse (t1 <= t4 AndAlso t2 <= t4) Then
                trend = _3point_a(t1, t3, t4)
            ElseIf (t4 >= t1 AndAlso t3 >= t1) OrElse (t4 <= t1 AndAlso t3 <= t1) Then
                trend = _3point_a(t1, t2, t4)
            Else
                If Math.Abs(t3 - t4) <= Math.Abs(t1 - t2) Then
                    trend = _3point_a(t1, t3, t4)
                Else
                    trend = _3point_a(t1, t2, t4)
                End If
            End If
        End If
        ' The trend was computed even from sentinel values above, so this guard is what keeps a
        ' trend built from unset readings out of the group.
        If _airPressure_3h <> -99999 AndAlso _airPressure_2h <> -99999 AndAlso _airPressure_1h <> -99999 AndAlso _airPressure <> -99999 Then
            _5appp._a.Value = trend
        ElseIf _airPressure_3h <> -99999 AndAlso _airPressure <> -99999 Then
            If _airPressure_3h < _airPressure Then
                _5appp._a.Value = 2
            ElseIf _airPressure_3h > _airPressure Then
                _5appp._a.Value = 7
            Else
                _5appp._a.Value = 4
            End If
        End If
        ' The change is passed with bounds 0 and 13, so a change above 13 is recorded for QC_Check
        ' but not written into the group. For example, 1011.6 against 1010.0 passes 1.6.
        If _airPressure_3h <> -99999 AndAlso _airPressure <> -99999 Then SetParameter(SynopParameters.PressureTendencyChange_ppp, Math.Abs(_airPressure - _airPressure_3h), 0, 13)
    End Sub
    ''' <summary>
    ''' Converts the two steps p1 to p2 and p2 to p3 into tenths, rounded, and looks the pair up in
    ''' a table where each step is 2 or more, 1, 0, -1, or lower. For example, steps of 10 and 6
    ''' give 2, steps of 0 and 0 give 4, and steps of -1 and -1 give 7. When both steps are large
    ''' and of opposite sign, the digit depends on whether p3 ended above or below p1.
    ''' </summary>
    Private Function _3point_a(ByVal p1 As Double, ByVal p2 As Double, ByVal p3 As Double) As Integer
        Dim v1 As Integer = CInt(Math.Round((p2 - p1) * 10))
        Dim v2 As Integer = CInt(Math.Round((p3 - p2) * 10))
        Select Case v1
            Case Is >= 2
                Select Case v2
                    Case Is >= 2
                        Return 2
                    Case 1
                        Return 1
                    Case 0
                        Return 1
                    Case -1
                        Return 0
                    Case Else
                        If p3 >= p1 Then
                            'fix
                            Return 0
                        Else
                            Return 8
                        End If
                End Select
            Case 1
                Select Case v2
                    Case Is >= 2
                        Return 3
                    Case 1
                        Return 2
                    Case 0
                        Return 1
                    Case -1
                        Return 4
                    Case Else
                        Return 8
                End Select
            Case 0
                Select Case v2
                    Case Is >= 2
                        Return 3
                    Case 1
                        Return 3
                    Case 0
                        Return 4
                    Case -1
                        Return 8
                    Case Else
                        Return 8
                End Select
            Case -1
                Select Case v2
                    Case Is >= 2
                        Return 3
                    Case 1
                        Return 4
                    Case 0
                        Return 6
                    Case -1
                        Return 7
                    Case Else
                        Return 8
                End Select
            Case Else
                Select Case v2
                    Case Is >= 2
                        If p3 <= p1 Then
                            Return 5
                        Else
                            Return 3
                        End If
                    Case 1
                        Return 5
                    Case 0
                        Return 6
                    Case -1
                        Return 6
                    Case Else
                        Return 7
                End Select
        End Select
    End Function

    ''' <summary>
    ''' Plain string holder for section 222. Ds and vs default to "/", so an unset section reads
    ''' "222//"; the other fields default to empty, which fails GenerateReport's length tests and
    ''' keeps their sub-groups out.
    ''' </summary>
    Public Class CLS_Section_2
        Public Ds_TrueDirectionOfResultantDisplacementOfTheShipDuringTheThreeHoursPrecedingTheTimeOfObservation As String = "/"
        Public vs_ShipsAverageSpeedMadeGoodDuringTheThreeHoursPrecedingTheTimeOfObservation As String = "/"
        Public ssTwTwTw_SignAndTypeAndSeaSurfaceTemperature As String = ""
        Public PwaPwa_PeriodOfWavesObtainedByInstrumentalMethodsInSeconds As String = ""
        Public HwaHwa_HeightOfWavesObtainedByInstrumentalMethodsInUnitsOfHalfMetre As String = ""
        Public PwPw_PeriodOfWindWavesInSeconds As String = ""
        Public HwHw_HeightOfWindWavesInUnitsOfHalfMetre As String = ""
        Public dw1dw1_TrueDirectionInTensOfDegreesFromWhichSwellWavesAreComing As String = ""
        Public dw2dw2_TrueDirectionInTensOfDegreesFromWhichSwellWavesAreComing As String = ""
        Public Pw1Pw1_PeriodOfSwellWavesInSeconds As String = ""
        Public Hw1Hw1_HeightOfSwellWavesInUnitsOfHalfMetre As String = ""
        Public Pw2Pw2_PeriodOfSwellWavesInSeconds As String = ""
        Public Hw2Hw2_HeightOfSwellWavesInUnitsOfHalfMetre As String = ""
        Public HwaHwaHwa_HeightOfWavesObtainedByInstrumentalMethodsInUnitsOfTenthOfMetre As String = ""
        Public swTbTbTb_SignAndTypeAndWetBulbTemperatureInTenthsOfDegreesCelsius As String = ""
    End Class

    ''' <summary>
    ''' Every member has an explicit value, grouped in bands (1 to 29, the 40s to 80s, 101 to 114,
    ''' 201 to 215). QC_Check prints members with Enum.GetName, so renaming a member changes its
    ''' out-of-range messages.
    ''' </summary>
    Public Enum SynopParameters
        WindSpeedUnit_iw = 101
        PressureTendencyCharacteristic_a = 102
        PressureTendencyChange_ppp = 103
        GroundStatus_E = 104
        RainReport_iR = 105
        StationType_ix = 106
        HeightOfBaseCloud_h = 107
        CloudCoverage_N = 108
        EvaporationInstrument_iE = 109
        CloudsGroup8_Nh = 110
        CloudsGroup8_CL = 111
        CloudsGroup8_CM = 112
        CloudsGroup8_CH = 113
        ExtendedCloudCoverage_1_Ns = 114
        Day = 1
        Time = 2
        StationCode = 3
        WindSpeed = 4
        WindDirection = 5
        AirTemperature = 6
        AirPressure = 7
        TotalRadiation = 8
        Precipitation_6h = 9
        Precipitation_24h = 10
        SurfaceTemperature = 11
        DewPoint = 12
        WetTemperature = 13
        QFF = 14
        Evaporation = 15
        MinTemperature = 16
        MaxTemperature = 17
        AirPressure_1h = 18
        AirPressure_2h = 19
        AirPressure_3h = 20
        RelativeHumidity = 21
        HorizontalVisibility = 22
        PresentWeather = 23
        PastWeather1 = 24
        PastWeather2 = 25
        GroundStatus_E_prime = 26
        SnowHeight = 27
        TotalSunshine = 28
        VerticalVisibility = 29
        PositiveNetRadiation = 41
        NegativeNetRadiation = 42
        GlobalSolarRadiation = 43
        DiffusedSolarRadiation = 44
        DownwardLongwaveRadiation = 45
        UpwardLongwaveRadiation = 46
        ShortwaveRadiation = 47
        NetShortwaveRadiation = 48
        DirectSolarRadiation = 49
        WindDirectionMax24h = 51
        WindSpeedMax24h = 52
        WindDirectionGust24h = 53
        WindSpeedGust24h = 54
        SoilTemperature5cm = 61
        SoilTemperature10cm = 62
        SoilTemperature20cm = 63
        SoilTemperature30cm = 64
        SoilTemperature50cm = 65
        SoilTemperature100cm = 66
        SoilMoisture5cm = 71
        SoilMoisture10cm = 72
        SoilMoisture20cm = 73
        SoilMoisture30cm = 74
        SoilMoisture50cm = 75
        SoilMoisture70cm = 76
        SoilMoisture100cm = 77
        Fresh_Snow = 81
        Ds_TrueDirectionOfResultantDisplacementOfTheShipDuringTheThreeHoursPrecedingTheTimeOfObservation = 201
        vs_ShipsAverageSpeedMadeGoodDuringTheThreeHoursPrecedingTheTimeOfObservation = 202
        ssTwTwTw_SignAndTypeAndSeaSurfaceTemperature = 203
        PwaPwa_PeriodOfWavesObtainedByInstrumentalMethodsInSeconds = 204
        HwaHwa_HeightOfWavesObtainedByInstrumentalMethodsInUnitsOfHalfMetre = 205
        PwPw_PeriodOfWindWavesInSeconds = 206
        HwHw_HeightOfWindWavesInUnitsOfHalfMetre = 207
        dw1dw1_TrueDirectionInTensOfDegreesFromWhichSwellWavesAreComing = 208
        dw2dw2_TrueDirectionInTensOfDegreesFromWhichSwellWavesAreComing = 209
        Pw1Pw1_PeriodOfSwellWavesInSeconds = 210
        Hw1Hw1_HeightOfSwellWavesInUnitsOfHalfMetre = 211
        Pw2Pw2_PeriodOfSwellWavesInSeconds = 212
        Hw2Hw2_HeightOfSwellWavesInUnitsOfHalfMetre = 213
        HwaHwaHwa_HeightOfWavesObtainedByInstrumentalMethodsInUnitsOfTenthOfMetre = 214
        swTbTbTb_SignAndTypeAndWetBulbTemperatureInTenthsOfDegreesCelsius = 215
    End Enum
End Class
