''' <summary>
''' Holds one SYNOP observation as a set of ISYNOP_IR group objects plus scalar fields, where -99999
''' means unset, and converts it to and from coded report text. Values usually enter through
''' SetParameter. It records each raw value and its bounds in _values and _ranges, drops blank,
''' sentinel or out-of-bound input, and passes the rest to typed properties whose setters fill the
''' groups through AutoFill; the four pressure setters also recompute group 5appp through _set5appp
''' and _3point_a. GenerateReport joins the group texts in a fixed order, choosing optional groups
''' and sections 222, 333, 555, 66666 and 77777 by hour and content, while DecodeReport reads tokens
''' back into the same groups in the same order. QC_Check cross-tests group fields and recorded
''' values and returns bilingual messages. The Time, ObservationType and group 7 setters change iR
''' and ix, which decide whether groups 6 and 7 are written or read, so the order of these calls
''' matters.
''' </summary>
Public Class cSYNOP_IR
    Implements ISYNOP_IR

#Region "SYNOP Report"
    ''' <summary>
    ''' Members are grouped by explicit starting values: 101 for single group fields, 1 to 29 for
    ''' measured values, 41 for radiation, 51 for 24 h wind, 61 and 71 for soil, 81 for fresh snow,
    ''' and 201 for section 222. These values key _values and _ranges, so a new member must not
    ''' reach the next block's start; e.g. the 1–29 block has room up to 40.
    ''' </summary>
    Public Enum SynopParameters
        ''' <summary>
        ''' Members after this one take 102 to 114 in order, ending with ExtendedCloudCoverage_1_Ns.
        ''' SetParameter sends each of them to a single field of one group, or to iw, and passes
        ''' empty strings for the group's other fields.
        ''' </summary>
        WindSpeedUnit_iw = 101
        PressureTendencyCharacteristic_a
        PressureTendencyChange_ppp
        GroundStatus_E
        RainReport_iR
        StationType_ix
        HeightOfBaseCloud_h
        CloudCoverage_N
        EvaporationInstrument_iE
        CloudsGroup8_Nh
        CloudsGroup8_CL
        CloudsGroup8_CM
        CloudsGroup8_CH
        ExtendedCloudCoverage_1_Ns

        ''' <summary>
        ''' Day to VerticalVisibility run from 1 to 29. QC_Check prints the member name through
        ''' Enum.GetName in its out-of-range messages, so renaming a member also changes those
        ''' messages.
        ''' </summary>
        Day = 1
        Time
        StationCode
        WindSpeed
        WindDirection
        AirTemperature
        AirPressure
        TotalRadiation
        '-----------------------------
        Precipitation_6h
        '-----------------------------
        Precipitation_24h
        SurfaceTemperature
        DewPoint
        WetTemperature
        QFF
        Evaporation
        MinTemperature
        MaxTemperature
        AirPressure_1h
        AirPressure_2h
        AirPressure_3h
        RelativeHumidity
        HorizontalVisibility
        PresentWeather
        PastWeather1
        PastWeather2
        GroundStatus_E_prime
        SnowHeight
        TotalSunshine
        VerticalVisibility

        ''' <summary>
        ''' Radiation members take 41 to 49. At hour 18 DecodeReport fills eight of them, all but
        ''' GlobalSolarRadiation, from section 333, and GenerateReport writes the same eight back
        ''' from the public fields.
        ''' </summary>
        PositiveNetRadiation = 41
        NegativeNetRadiation
        GlobalSolarRadiation
        DiffusedSolarRadiation
        DownwardLongwaveRadiation
        UpwardLongwaveRadiation
        ShortwaveRadiation
        NetShortwaveRadiation
        DirectSolarRadiation

        ''' <summary>
        ''' These four take 51 to 54. They are read from and written to groups 3 and 4 of section
        ''' 555, and only at hour 21.
        ''' </summary>
        WindDirectionMax24h = 51
        WindSpeedMax24h
        WindDirectionGust24h
        WindSpeedGust24h

        ''' <summary>
        ''' Soil temperatures take 61 to 66, one for each of the six depth groups after 66666; soil
        ''' moisture restarts at 71 so the two blocks stay apart.
        ''' </summary>
        SoilTemperature5cm = 61
        SoilTemperature10cm
        SoilTemperature20cm
        SoilTemperature30cm
        SoilTemperature50cm
        SoilTemperature100cm
        ''' <summary>
        ''' The seven depths take 71 to 77. The encoder writes them after 77777 with the depth codes
        ''' 00 to 99.
        ''' </summary>
        SoilMoisture5cm = 71
        SoilMoisture10cm
        SoilMoisture20cm
        SoilMoisture30cm
        SoilMoisture50cm
        SoilMoisture70cm
        SoilMoisture100cm
        ''' <summary>
        ''' Fresh_Snow alone takes 81. SetParameter stores it unrounded, and _get_fresh_snow turns
        ''' it into the code written after 90768 931.
        ''' </summary>
        Fresh_Snow = 81
        '-----------------------------
        Ds_TrueDirectionOfResultantDisplacementOfTheShipDuringTheThreeHoursPrecedingTheTimeOfObservation = 201
        ''' <summary>
        ''' The section 222 members count on from 201 up to 215. SetParameter records Ds and vs like
        ''' any other key, but their Case branches assign nothing, so only DecodeReport or a direct
        ''' write to Section_2 changes those two strings.
        ''' </summary>
        vs_ShipsAverageSpeedMadeGoodDuringTheThreeHoursPrecedingTheTimeOfObservation

        ssTwTwTw_SignAndTypeAndSeaSurfaceTemperature

        PwaPwa_PeriodOfWavesObtainedByInstrumentalMethodsInSeconds
        HwaHwa_HeightOfWavesObtainedByInstrumentalMethodsInUnitsOfHalfMetre

        PwPw_PeriodOfWindWavesInSeconds
        HwHw_HeightOfWindWavesInUnitsOfHalfMetre

        dw1dw1_TrueDirectionInTensOfDegreesFromWhichSwellWavesAreComing
        dw2dw2_TrueDirectionInTensOfDegreesFromWhichSwellWavesAreComing
        Pw1Pw1_PeriodOfSwellWavesInSeconds
        Hw1Hw1_HeightOfSwellWavesInUnitsOfHalfMetre
        Pw2Pw2_PeriodOfSwellWavesInSeconds
        Hw2Hw2_HeightOfSwellWavesInUnitsOfHalfMetre
        HwaHwaHwa_HeightOfWavesObtainedByInstrumentalMethodsInUnitsOfTenthOfMetre
        swTbTbTb_SignAndTypeAndWetBulbTemperatureInTenthsOfDegreesCelsius
    End Enum

    ''' <summary>
    ''' Returned by the read-only Report property; within this class it keeps its initial SYNOP
    ''' value.
    ''' </summary>
    Private _Report As ISYNOP_IR.Reports = ISYNOP_IR.Reports.SYNOP
    ''' <summary>
    ''' Section 222 values are held as plain strings. Ds and vs default to "/" and the others to "".
    ''' GenerateReport relies on these defaults to leave out the section or a subgroup.
    ''' </summary>
    Public Class CLS_Section_2
        ''' <summary>
        ''' One character written straight after "222" by GenerateReport. DecodeReport fills it with
        ''' the fourth character of the 222 token, and a stored value longer than one character
        ''' would widen that group.
        ''' </summary>
        Public Ds_TrueDirectionOfResultantDisplacementOfTheShipDuringTheThreeHoursPrecedingTheTimeOfObservation As String = "/"
        ''' <summary>
        ''' Paired with Ds: written as the fifth character of the 222 group and decoded from the
        ''' same position.
        ''' </summary>
        Public vs_ShipsAverageSpeedMadeGoodDuringTheThreeHoursPrecedingTheTimeOfObservation As String = "/"

        ''' <summary>
        ''' Written as " 0" plus this text only when it is exactly four characters long. The decoder
        ''' stores everything after the leading 0 of its token.
        ''' </summary>
        Public ssTwTwTw_SignAndTypeAndSeaSurfaceTemperature As String = ""

        ''' <summary>
        ''' Written in subgroup 1 only when both this and the height below are two characters, e.g.
        ''' "08" and "03" give " 10803".
        ''' </summary>
        Public PwaPwa_PeriodOfWavesObtainedByInstrumentalMethodsInSeconds As String = ""
        Public HwaHwa_HeightOfWavesObtainedByInstrumentalMethodsInUnitsOfHalfMetre As String = ""

        ''' <summary>
        ''' Subgroup 2 follows the same two-plus-two rule with a leading "2".
        ''' </summary>
        Public PwPw_PeriodOfWindWavesInSeconds As String = ""
        Public HwHw_HeightOfWindWavesInUnitsOfHalfMetre As String = ""

        ''' <summary>
        ''' dw1 and dw2 form subgroup 3. The decoder skips a token equal to "333", so the section
        ''' marker is not read as swell directions.
        ''' </summary>
        Public dw1dw1_TrueDirectionInTensOfDegreesFromWhichSwellWavesAreComing As String = ""
        Public dw2dw2_TrueDirectionInTensOfDegreesFromWhichSwellWavesAreComing As String = ""
        ''' <summary>
        ''' Swell system 1 forms subgroup 4 and system 2 subgroup 5. Each pair needs two characters
        ''' on both sides to be written.
        ''' </summary>
        Public Pw1Pw1_PeriodOfSwellWavesInSeconds As String = ""
        Public Hw1Hw1_HeightOfSwellWavesInUnitsOfHalfMetre As String = ""
        Public Pw2Pw2_PeriodOfSwellWavesInSeconds As String = ""
        Public Hw2Hw2_HeightOfSwellWavesInUnitsOfHalfMetre As String = ""
        ''' <summary>
        ''' Written after " 70" only when exactly three characters long, e.g. "015" gives " 70015".
        ''' The decoder takes everything after a leading "70".
        ''' </summary>
        Public HwaHwaHwa_HeightOfWavesObtainedByInstrumentalMethodsInUnitsOfTenthOfMetre As String = ""
        ''' <summary>
        ''' Written after " 8" only when exactly four characters long. The decoder keeps everything
        ''' after the leading 8 of its token.
        ''' </summary>
        Public swTbTbTb_SignAndTypeAndWetBulbTemperatureInTenthsOfDegreesCelsius As String = ""
    End Class

    ''' <summary>
    ''' There are twenty-five group names, and each TimeSeries string below also has 25 characters.
    ''' </summary>
    Public ReadOnly GroupOrderedNames() As String = {"_iRixhVV", "_Nddff", "_00fff", _
                                                     "_1snTTT", "_2snTdTdTd", "_3P0P0P0P0", _
                                                     "_4PPPP", "_5appp", "_6RRRtR", _
                                                     "_7wwW1W2", "_8NhCLCMCH", _
                                                     "_333", "_1snTxTxTx", "_2snTnTnTn", _
                                                     "_3EsnTgTg", "_4E_prime_sss", _
                                                     "_5EEEiE", "_55SSS", _
                                                     "_J5F24F24F24F24", "_7R24R24R24R24", _
                                                     "_8NsChshs_1", "_8NsChshs_2", _
                                                     "_8NsChshs_3", "_8NsChshs_4", _
                                                     "_9snTwTwTw"}

    ''' <summary>
    ''' Eight strings, each 25 characters long.
    ''' </summary>
    Public ReadOnly TimeSeries() As String = {"1111111111110000000011110",
                                                       "1111111101110100000011110",
                                                       "1111111111110011100111110",
                                                       "1111111101110000000011110",
                                                       "1111111111110000000011110",
                                                       "1111111101111000000011110",
                                                       "1111111111110000011011110",
                                                       "1111111101110000000011110"}
    ''' <summary>
    ''' iw is written as the last digit of the header's YYGGiw group.
    ''' </summary>
    Public iw As Integer = 1
    ''' <summary>
    ''' Day of month, written as two digits in the header. At clock hour 23 GenerateReport also
    ''' builds a date from it with the current year and month.
    ''' </summary>
    Private _day As Integer
    ''' <summary>
    ''' Observation hour as an ISYNOP_IR.Times value. Mod 6 tests on it choose iR and group 6, and
    ''' equality tests choose the hour-only groups in sections 333, 555, 66666 and 77777.
    ''' </summary>
    Private _time As ISYNOP_IR.Times

    Private _stationCode As String
    ''' <summary>
    ''' DecodeReport sets it from the token after the YYGGiw group, and GenerateReport writes it
    ''' straight after the header group.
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
    ''' The initializer sets the field directly, so the ObservationType setter, and the ix value it
    ''' would write, does not run at construction.
    ''' </summary>
    Private _observationType As ISYNOP_IR.ObservationTypes = ISYNOP_IR.ObservationTypes.Automatic

    ''' <summary>
    ''' Each group object is created with the instance and shared by the setters, the encoder and
    ''' the decoder. The bracketed properties can swap an object out, and later writes by Time,
    ''' ObservationType and SetParameter then go to the new object.
    ''' </summary>
    Private __iRixhVV As ISYNOP_IR.cSECTION1.ciRixhVV = New ISYNOP_IR.cSECTION1.ciRixhVV
    Private __Nddff As ISYNOP_IR.cSECTION1.cNddff = New ISYNOP_IR.cSECTION1.cNddff
    Private __00fff As ISYNOP_IR.cSECTION1.c00fff = New ISYNOP_IR.cSECTION1.c00fff
    Private __1snTTT As ISYNOP_IR.cSECTION1.c1snTTT = New ISYNOP_IR.cSECTION1.c1snTTT
    Private __2snTdTdTd As ISYNOP_IR.cSECTION1.c2snTdTdTd = New ISYNOP_IR.cSECTION1.c2snTdTdTd
    Private __3P0P0P0P0 As ISYNOP_IR.cSECTION1.c3P0P0P0P0 = New ISYNOP_IR.cSECTION1.c3P0P0P0P0
    Private __4PPPP As ISYNOP_IR.cSECTION1.c4PPPP = New ISYNOP_IR.cSECTION1.c4PPPP
    Private __5appp As ISYNOP_IR.cSECTION1.c5appp = New ISYNOP_IR.cSECTION1.c5appp
    Private __6RRRtR As ISYNOP_IR.cSECTION1.c6RRRtR = New ISYNOP_IR.cSECTION1.c6RRRtR
    Private __7wwW1W2 As ISYNOP_IR.cSECTION1.c7wwW1W2 = New ISYNOP_IR.cSECTION1.c7wwW1W2

    ''' <summary>
    ''' Filled in parallel with the ww group by SetParameter. Which of the two reaches the report
    ''' depends only on ix.
    ''' </summary>
    Private __7wawaWa1Wa2 As ISYNOP_IR.cSECTION1.c7wawaWa1Wa2 = New ISYNOP_IR.cSECTION1.c7wawaWa1Wa2

    Private __8NhCLCMCH As ISYNOP_IR.cSECTION1.c8NhCLCMCH = New ISYNOP_IR.cSECTION1.c8NhCLCMCH
    ''' <summary>
    ''' Written by GenerateReport only when the numeric sum of GG and gg is above 0.
    ''' </summary>
    Private __9GGgg As ISYNOP_IR.cSECTION1.c9GGgg = New ISYNOP_IR.cSECTION1.c9GGgg

    ''' <summary>
    ''' Exposed through a read-only property. GenerateReport writes its own literal " 333" marker
    ''' rather than this object's text.
    ''' </summary>
    Private __333 As ISYNOP_IR.cSECTION3.c333 = New ISYNOP_IR.cSECTION3.c333
    Private __1snTxTxTx As ISYNOP_IR.cSECTION3.c1snTxTxTx = New ISYNOP_IR.cSECTION3.c1snTxTxTx
    Private __2snTnTnTn As ISYNOP_IR.cSECTION3.c2snTnTnTn = New ISYNOP_IR.cSECTION3.c2snTnTnTn
    Private __3ESnTgTg As ISYNOP_IR.cSECTION3.c3ESnTgTg = New ISYNOP_IR.cSECTION3.c3ESnTgTg
    Private __4E_prime_sss As ISYNOP_IR.cSECTION3.c4E_prime_sss = New ISYNOP_IR.cSECTION3.c4E_prime_sss
    Private __4a3hhh As ISYNOP_IR.cSECTION3.c4a3hhh = New ISYNOP_IR.cSECTION3.c4a3hhh
    Private __5EEEiE As ISYNOP_IR.cSECTION3.c5EEEiE = New ISYNOP_IR.cSECTION3.c5EEEiE
    Private __55SSS As ISYNOP_IR.cSECTION3.c55SSS = New ISYNOP_IR.cSECTION3.c55SSS
    Private __J5F24F24F24F24 As ISYNOP_IR.cSECTION3.cJ5F24F24F24F24 = New ISYNOP_IR.cSECTION3.cJ5F24F24F24F24
    Private __7R24R24R24R24 As ISYNOP_IR.cSECTION3.c7R24R24R24R24 = New ISYNOP_IR.cSECTION3.c7R24R24R24R24
    ''' <summary>
    ''' The four 8NsChshs layers share one type. The decoder fills them in order and stops at the
    ''' first missing layer, and QC_Check expects their hshs heights not to decrease from one layer
    ''' to the next.
    ''' </summary>
    Private __8NsChshs_1 As ISYNOP_IR.cSECTION3.c8NsChshs = New ISYNOP_IR.cSECTION3.c8NsChshs
    Private __8NsChshs_2 As ISYNOP_IR.cSECTION3.c8NsChshs = New ISYNOP_IR.cSECTION3.c8NsChshs
    Private __8NsChshs_3 As ISYNOP_IR.cSECTION3.c8NsChshs = New ISYNOP_IR.cSECTION3.c8NsChshs
    Private __8NsChshs_4 As ISYNOP_IR.cSECTION3.c8NsChshs = New ISYNOP_IR.cSECTION3.c8NsChshs
    Private __9snTwTwTw As ISYNOP_IR.cSECTION3.c9snTwTwTw = New ISYNOP_IR.cSECTION3.c9snTwTwTw

    ''' <summary>
    ''' Set by DecodeReport when any three-character token starts with CC; each new decode
    ''' overwrites it.
    ''' </summary>
    Private _iscorrection As Boolean = False
    ''' <summary>
    ''' Stays empty unless a decoded report contains a token with SMIR.
    ''' </summary>
    Private _station_id As String = ""
    ''' <summary>
    ''' -99999 marks an unset value throughout. Checks and encoders compare against it exactly.
    ''' </summary>
    Private _stationHeight As Single = -99999
    '-------------------------------


    Private _windSpeed As Integer = -99999
    ''' <summary>
    ''' Held in whole degrees. The WindDirection setter derives dd in tens from it, and the
    ''' WindSpeed setter checks it when forcing direction 360.
    ''' </summary>
    Private _windDirection As Integer = -99999
    Private _airTemperature As Single = -99999
    Private _relativeHumidity As Single = -99999
    Private _airPressure As Single = -99999
    ''' <summary>
    ''' An Integer, so the one-decimal rounding in SetParameter is lost when the property stores it;
    ''' the J5F24 group receives this whole value.
    ''' </summary>
    Private _totalRadiation As Integer = -99999
    ''' <summary>
    ''' SetParameter stores 990 here for a "TR" input. Any other value is rounded to one decimal
    ''' before the setter fills group 6.
    ''' </summary>
    Private _precipitation_6 As Single = -99999
    ''' <summary>
    ''' SetParameter stores 999.9 here for "TR". The setter passes the value to group 7R24R24R24R24,
    ''' which is written at 06.
    ''' </summary>
    Private _precipitation_24 As Single = -99999
    ''' <summary>
    ''' Stored unrounded by SetParameter. The setter passes it as TgTg to the 3ESnTgTg group, which
    ''' is written in section 333 at 06.
    ''' </summary>
    Private _surfaceTemperature As Single = -99999
    ''' <summary>
    ''' Compared with the air temperature in two QC checks; both must be set before either check
    ''' runs.
    ''' </summary>
    Private _dewPoint As Single = -99999
    Private _wetTemperature As Single = -99999
    ''' <summary>
    ''' Filled into group 4PPPP by its setter. QC check 10 also compares it with station pressure
    ''' when the station height is below zero.
    ''' </summary>
    Private _QFF As Single = -99999
    Private _evaporation As Single = -99999
    Private _minTemperature As Single = -99999
    Private _maxTemperature As Single = -99999
    ''' <summary>
    ''' Together with the 2 h and 3 h values and the current pressure, these feed _set5appp, and
    ''' each of their setters recomputes group 5appp.
    ''' </summary>
    Private _airPressure_1h As Single = -99999
    Private _airPressure_2h As Single = -99999
    Private _airPressure_3h As Single = -99999
    ''' <summary>
    ''' Radiation values are public fields without setters, so writing them directly bypasses
    ''' _values, _ranges and QC_Check's range test. GenerateReport reads them only at hour 18 and
    ''' writes each as its digit followed by a four-digit Format.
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
    ''' Degrees. The encoder writes tens of degrees (value \ 10 Mod 100) in group 3 of section 555
    ''' at hour 21, and direction 0 with a non-zero speed becomes 36.
    ''' </summary>
    Public Wind_Direction_Max_24h As Single = -99999
    Public Wind_Speed_Max_24h As Single = -99999
    Public Wind_Direction_Gust_24h As Single = -99999
    Public Wind_Speed_Gust_24h As Single = -99999
    ''' <summary>
    ''' Degrees as decimals, written at 03, 09 and 15 after 66666 as a sign digit and three digits
    ''' in tenths.
    ''' </summary>
    Public Soil_Temp_5cm As Single = -99999
    Public Soil_Temp_10cm As Single = -99999
    Public Soil_Temp_20cm As Single = -99999
    Public Soil_Temp_30cm As Single = -99999
    Public Soil_Temp_50cm As Single = -99999
    Public Soil_Temp_100cm As Single = -99999
    ''' <summary>
    ''' Written at the same hours after 77777, rounded to a whole number and padded to three digits.
    ''' </summary>
    Public Soil_Moisture_5cm As Single = -99999
    Public Soil_Moisture_10cm As Single = -99999
    Public Soil_Moisture_20cm As Single = -99999
    Public Soil_Moisture_30cm As Single = -99999
    Public Soil_Moisture_50cm As Single = -99999
    Public Soil_Moisture_70cm As Single = -99999
    Public Soil_Moisture_100cm As Single = -99999
    Public Fresh_Snow As Single = -99999


    ''' <summary>
    ''' One Section_2 object per instance. GenerateReport reads it only when Coastal is True, while
    ''' DecodeReport fills it whenever a 222 token appears.
    ''' </summary>
    Public Section_2 As New CLS_Section_2()

#End Region

    ' init objects to agree only with some parameters
    Private _ranges As New Dictionary(Of SynopParameters, KeyValuePair(Of Object, Object))
    ''' <summary>
    ''' _values holds the raw value as passed, and _ranges its minimum and maximum, Nothing when
    ''' omitted. SetParameter replaces both entries together, so they keep the same keys, and
    ''' QC_Check walks them for its out-of-range list.
    ''' </summary>
    Private _values As New Dictionary(Of SynopParameters, Object)

    'True ;if station is coastal
    Public Coastal As Boolean = False

    ''' <summary>
    ''' Associates each property value with this instance through TypeDescriptor. CreateAssociation
    ''' throws for a value of Nothing, and those properties are skipped.
    ''' </summary>
    Public Sub New()
        ' GetProperties(Me) returns the public properties, including every group property, and
        ' GetValue reads the object each one currently holds.
        For Each Itm As System.ComponentModel.PropertyDescriptor In System.ComponentModel.TypeDescriptor.GetProperties(Me)
            ' The Try sits inside the loop, so a property that throws is skipped and the others
            ' are still associated.
            Try
                System.ComponentModel.TypeDescriptor.CreateAssociation(Itm.GetValue(Me), Me)
            Catch ex As Exception
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Does the same setup, then decodes the given report. Decode errors end in DecodeReport's own
    ''' Catch.
    ''' </summary>
    Public Sub New(ByVal report As String)
        For Each Itm As System.ComponentModel.PropertyDescriptor In System.ComponentModel.TypeDescriptor.GetProperties(Me)
            Try
                System.ComponentModel.TypeDescriptor.CreateAssociation(Itm.GetValue(Me), Me)
            Catch ex As Exception
            End Try
        Next
        ' Decoding runs after the associations, so decoded fields are written into the same group
        ' objects that were associated.
        DecodeReport(report)
    End Sub

#Region "PROPERTIES"

    ''' <summary>
    ''' Reports the fixed report kind held in _Report.
    ''' </summary>
    Public ReadOnly Property Report() As ISYNOP_IR.Reports Implements ISYNOP_IR.Report
        Get
            Return _Report
        End Get
    End Property

    Public Property Time() As ISYNOP_IR.Times Implements ISYNOP_IR.Time
        Get
            Return _time
        End Get
        Set(ByVal value As ISYNOP_IR.Times)
            _time = value
            ' Hours divisible by 6 get iR 1 and all others 4, e.g. Time 06 gives 1 and Time 03
            ' gives 4.
            If _time Mod 6 = 0 Then
                [__iRixhVV]._iR.Value = 1
            Else
                [__iRixhVV]._iR.Value = 4
            End If
        End Set
    End Property

    ''' <summary>
    ''' Stores the value without a range test. SetParameter rounds it before calling here, and the
    ''' decoder passes the first two digits of YYGGiw.
    ''' </summary>
    Public Property Day() As Integer Implements ISYNOP_IR.Day
        Get
            Return _day
        End Get
        Set(ByVal value As Integer)
            _day = value
        End Set
    End Property

    ''' <summary>
    ''' -99999 means unknown. QC_Check's pressure and elevation test reads it, and only when it and
    ''' both pressures are set.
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
    ''' Reading the property returns the last value set, even if a group 7 setter has since changed
    ''' ix.
    ''' </summary>
    Public Property ObservationType() As ISYNOP_IR.ObservationTypes Implements ISYNOP_IR.ObservationType
        Get
            Return _observationType
        End Get
        Set(ByVal value As ISYNOP_IR.ObservationTypes)
            _observationType = value
            ' Manual and hybrid set ix to 2, and automatic sets 6. Other values leave ix
            ' unchanged. Neither 2 nor 6 causes group 7 to be written.
            Select Case _observationType
                Case ISYNOP_IR.ObservationTypes.Human, ISYNOP_IR.ObservationTypes.Both
                    [__iRixhVV]._ix.Value = 2
                Case ISYNOP_IR.ObservationTypes.Automatic
                    [__iRixhVV]._ix.Value = 6
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Replacing this object also moves the target of the iR and ix writes made by Time,
    ''' ObservationType and the group 7 setters, since they write through the field.
    ''' </summary>
    Public Property [_iRixhVV]() As ISYNOP_IR.cSECTION1.ciRixhVV Implements ISYNOP_IR._iRixhVV
        Get
            Return [__iRixhVV]
        End Get
        Set(ByVal value As ISYNOP_IR.cSECTION1.ciRixhVV)
            [__iRixhVV] = value
        End Set
    End Property
    Public Property [_Nddff]() As ISYNOP_IR.cSECTION1.cNddff Implements ISYNOP_IR._Nddff
        Get
            Return [__Nddff]
        End Get
        Set(ByVal value As ISYNOP_IR.cSECTION1.cNddff)
            [__Nddff] = value
        End Set
    End Property
    ''' <summary>
    ''' 00fff is written only when ff is "99". The WindSpeed setter fills it for speeds above 99.
    ''' </summary>
    Public Property [_00fff]() As ISYNOP_IR.cSECTION1.c00fff Implements ISYNOP_IR._00fff
        Get
            Return [__00fff]
        End Get
        Set(ByVal value As ISYNOP_IR.cSECTION1.c00fff)
            [__00fff] = value
        End Set
    End Property
    ''' <summary>
    ''' Filled by the AirTemperature setter and by the decoder, which passes the sign digit and the
    ''' value in degrees.
    ''' </summary>
    Public Property [_1snTTT]() As ISYNOP_IR.cSECTION1.c1snTTT Implements ISYNOP_IR._1snTTT
        Get
            Return [__1snTTT]
        End Get
        Set(ByVal value As ISYNOP_IR.cSECTION1.c1snTTT)
            [__1snTTT] = value
        End Set
    End Property
    Public Property [_2snTdTdTd]() As ISYNOP_IR.cSECTION1.c2snTdTdTd Implements ISYNOP_IR._2snTdTdTd
        Get
            Return [__2snTdTdTd]
        End Get
        Set(ByVal value As ISYNOP_IR.cSECTION1.c2snTdTdTd)
            [__2snTdTdTd] = value
        End Set
    End Property
    ''' <summary>
    ''' Station pressure group, filled by the AirPressure setter and written after 2snTdTdTd on
    ''' every report.
    ''' </summary>
    Public Property [_3P0P0P0P0]() As ISYNOP_IR.cSECTION1.c3P0P0P0P0 Implements ISYNOP_IR._3P0P0P0P0
        Get
            Return [__3P0P0P0P0]
        End Get
        Set(ByVal value As ISYNOP_IR.cSECTION1.c3P0P0P0P0)
            [__3P0P0P0P0] = value
        End Set
    End Property
    Public Property [_4PPPP]() As ISYNOP_IR.cSECTION1.c4PPPP Implements ISYNOP_IR._4PPPP
        Get
            Return [__4PPPP]
        End Get
        Set(ByVal value As ISYNOP_IR.cSECTION1.c4PPPP)
            [__4PPPP] = value
        End Set
    End Property
    ''' <summary>
    ''' Group 5 holds a and ppp. _set5appp writes a, and writes ppp through SetParameter, whenever a
    ''' pressure changes.
    ''' </summary>
    Public Property [_5appp]() As ISYNOP_IR.cSECTION1.c5appp Implements ISYNOP_IR._5appp
        Get
            Return [__5appp]
        End Get
        Set(ByVal value As ISYNOP_IR.cSECTION1.c5appp)
            [__5appp] = value
        End Set
    End Property
    ''' <summary>
    ''' Group 6 is considered only at hours 05, 06, 11, 12, 17, 18, 23 and 00, and at 06, 12, 18 and
    ''' 00 it is left out when its text is "6////".
    ''' </summary>
    Public Property [_6RRRtR]() As ISYNOP_IR.cSECTION1.c6RRRtR Implements ISYNOP_IR._6RRRtR
        Get
            Return [__6RRRtR]
        End Get
        Set(ByVal value As ISYNOP_IR.cSECTION1.c6RRRtR)
            [__6RRRtR] = value
        End Set
    End Property
    Public Property [_7wwW1W2]() As ISYNOP_IR.cSECTION1.c7wwW1W2 Implements ISYNOP_IR._7wwW1W2
        Get
            Return [__7wwW1W2]
        End Get
        Set(ByVal value As ISYNOP_IR.cSECTION1.c7wwW1W2)
            ' Assigning this group sets ix to 1, and assigning the wawa group sets it to 4. The
            ' last assignment wins.
            [__7wwW1W2] = value
            [__iRixhVV]._ix.Value = 1
        End Set
    End Property
    Public Property [_7wawaWa1Wa2]() As ISYNOP_IR.cSECTION1.c7wawaWa1Wa2 Implements ISYNOP_IR._7wawaWa1Wa2
        Get
            Return [__7wawaWa1Wa2]
        End Get
        Set(ByVal value As ISYNOP_IR.cSECTION1.c7wawaWa1Wa2)
            [__7wawaWa1Wa2] = value
            [__iRixhVV]._ix.Value = 4
        End Set
    End Property

    Public Property [_8NhCLCMCH]() As ISYNOP_IR.cSECTION1.c8NhCLCMCH Implements ISYNOP_IR._8NhCLCMCH
        Get
            Return [__8NhCLCMCH]
        End Get
        Set(ByVal value As ISYNOP_IR.cSECTION1.c8NhCLCMCH)
            [__8NhCLCMCH] = value
        End Set
    End Property

    ''' <summary>
    ''' Written only when GG plus gg is above zero.
    ''' </summary>
    Public Property [_9GGgg]() As ISYNOP_IR.cSECTION1.c9GGgg Implements ISYNOP_IR._9GGgg
        Get
            Return [__9GGgg]
        End Get
        Set(ByVal value As ISYNOP_IR.cSECTION1.c9GGgg)
            [__9GGgg] = value
        End Set
    End Property
    '------------------------------
    Public ReadOnly Property [_333]() As ISYNOP_IR.cSECTION3.c333 Implements ISYNOP_IR._333
        Get
            Return [__333]
        End Get

    End Property
    ''' <summary>
    ''' Maximum temperature, written in section 333 at hour 15 with or without data.
    ''' </summary>
    Public Property [_1snTxTxTx]() As ISYNOP_IR.cSECTION3.c1snTxTxTx Implements ISYNOP_IR._1snTxTxTx
        Get
            Return [__1snTxTxTx]
        End Get
        Set(ByVal value As ISYNOP_IR.cSECTION3.c1snTxTxTx)
            [__1snTxTxTx] = value
        End Set
    End Property
    ''' <summary>
    ''' Minimum temperature, written in section 333 at hour 03 with or without data.
    ''' </summary>
    Public Property [_2snTnTnTn]() As ISYNOP_IR.cSECTION3.c2snTnTnTn Implements ISYNOP_IR._2snTnTnTn
        Get
            Return [__2snTnTnTn]
        End Get
        Set(ByVal value As ISYNOP_IR.cSECTION3.c2snTnTnTn)
            [__2snTnTnTn] = value
        End Set
    End Property
    ''' <summary>
    ''' Written at 06, or replaced by " 3////" when it holds one or fewer non-slash characters. A
    ''' non-blank E keeps group 4 out of both the report and the decoder.
    ''' </summary>
    Public Property [_3ESnTgTg]() As ISYNOP_IR.cSECTION3.c3ESnTgTg Implements ISYNOP_IR._3ESnTgTg
        Get
            Return [__3ESnTgTg]
        End Get
        Set(ByVal value As ISYNOP_IR.cSECTION3.c3ESnTgTg)
            [__3ESnTgTg] = value
        End Set
    End Property
    Public Property [_4E_prime_sss]() As ISYNOP_IR.cSECTION3.c4E_prime_sss Implements ISYNOP_IR._4E_prime_sss
        Get
            Return [__4E_prime_sss]
        End Get
        Set(ByVal value As ISYNOP_IR.cSECTION3.c4E_prime_sss)
            [__4E_prime_sss] = value
        End Set
    End Property
    Public Property [_4a3hhh]() As ISYNOP_IR.cSECTION3.c4a3hhh Implements ISYNOP_IR._4a3hhh
        Get
            Return [__4a3hhh]
        End Get
        Set(ByVal value As ISYNOP_IR.cSECTION3.c4a3hhh)
            [__4a3hhh] = value
        End Set
    End Property
    Public Property [_5EEEiE]() As ISYNOP_IR.cSECTION3.c5EEEiE Implements ISYNOP_IR._5EEEiE
        Get
            Return [__5EEEiE]
        End Get
        Set(ByVal value As ISYNOP_IR.cSECTION3.c5EEEiE)
            [__5EEEiE] = value
        End Set
    End Property
    ''' <summary>
    ''' Sunshine group, written at hour 18 ahead of the radiation groups, and as " 55///" when
    ''' empty.
    ''' </summary>
    Public Property [_55SSS]() As ISYNOP_IR.cSECTION3.c55SSS Implements ISYNOP_IR._55SSS
        Get
            Return [__55SSS]
        End Get
        Set(ByVal value As ISYNOP_IR.cSECTION3.c55SSS)
            [__55SSS] = value
        End Set
    End Property
    ''' <summary>
    ''' At hour 18 it is written between radiation groups 1 and 3. The decoder finds it by matching
    ''' the token's first digit with the J5 value this object already holds.
    ''' </summary>
    Public Property [_J5F24F24F24F24]() As ISYNOP_IR.cSECTION3.cJ5F24F24F24F24 Implements ISYNOP_IR._J5F24F24F24F24
        Get
            Return [__J5F24F24F24F24]
        End Get
        Set(ByVal value As ISYNOP_IR.cSECTION3.cJ5F24F24F24F24)
            [__J5F24F24F24F24] = value
        End Set
    End Property
    ''' <summary>
    ''' 24-hour precipitation, written at 06 when it holds data and otherwise left out.
    ''' </summary>
    Public Property [_7R24R24R24R24]() As ISYNOP_IR.cSECTION3.c7R24R24R24R24 Implements ISYNOP_IR._7R24R24R24R24
        Get
            Return [__7R24R24R24R24]
        End Get
        Set(ByVal value As ISYNOP_IR.cSECTION3.c7R24R24R24R24)
            [__7R24R24R24R24] = value
        End Set
    End Property
    Public Property [_8NsChshs_1]() As ISYNOP_IR.cSECTION3.c8NsChshs Implements ISYNOP_IR._8NsChshs_1
        Get
            Return [__8NsChshs_1]
        End Get
        Set(ByVal value As ISYNOP_IR.cSECTION3.c8NsChshs)
            [__8NsChshs_1] = value
        End Set
    End Property
    Public Property [_8NsChshs_2]() As ISYNOP_IR.cSECTION3.c8NsChshs Implements ISYNOP_IR._8NsChshs_2
        Get
            Return [__8NsChshs_2]
        End Get
        Set(ByVal value As ISYNOP_IR.cSECTION3.c8NsChshs)
            [__8NsChshs_2] = value
        End Set
    End Property
    Public Property [_8NsChshs_3]() As ISYNOP_IR.cSECTION3.c8NsChshs Implements ISYNOP_IR._8NsChshs_3
        Get
            Return [__8NsChshs_3]
        End Get
        Set(ByVal value As ISYNOP_IR.cSECTION3.c8NsChshs)
            [__8NsChshs_3] = value
        End Set
    End Property
    Public Property [_8NsChshs_4]() As ISYNOP_IR.cSECTION3.c8NsChshs Implements ISYNOP_IR._8NsChshs_4
        Get
            Return [__8NsChshs_4]
        End Get
        Set(ByVal value As ISYNOP_IR.cSECTION3.c8NsChshs)
            [__8NsChshs_4] = value
        End Set
    End Property
    ''' <summary>
    ''' Filled by the WetTemperature setter; its text supplies the first group of section 555.
    ''' </summary>
    Public Property [_9snTwTwTw]() As ISYNOP_IR.cSECTION3.c9snTwTwTw Implements ISYNOP_IR._9snTwTwTw
        Get
            Return [__9snTwTwTw]
        End Get
        Set(ByVal value As ISYNOP_IR.cSECTION3.c9snTwTwTw)
            [__9snTwTwTw] = value
        End Set
    End Property

    ''' <summary>
    ''' Runs consistency and range checks on the current groups and fields and returns the messages
    ''' joined with CRLF. Every check adds a Persian line followed by its English line, and the
    ''' filter at the end relies on that strict pairing. With both flags False the result is an
    ''' empty string.
    ''' </summary>
    Function QC_Check(Optional ByVal English As Boolean = True, Optional ByVal Farsi As Boolean = False) As String
        ' Left unassigned if the join below throws, in which case the function returns Nothing.
        Dim RetVal As String
        ' Collects Persian and English lines in pairs, in the order the checks run.
        Dim Message As New List(Of String)


        ' Numeric forms of a and ppp for check 4.
        Dim Pa, P3 As Single
        Dim flag As Boolean = False

        ' Both a and ppp must hold more than slashes before check 4 runs. Val of a blank or
        ' slash-only field is 0, which would otherwise pass as a real zero.
        If (Me._5appp._a.Value.Replace("/", "").Trim = "" OrElse Me._5appp._ppp.Value.Replace("/", "").Trim = "") Then flag = False Else flag = True
        '----------------------------Check 4
        If flag = True Then
            ' Val reads the numeric text of each field; e.g. a "4" with a ppp that gives a
            ' non-zero number fails the first test below.
            Pa = Val(Me._5appp._a.Value)
            P3 = Val(Me._5appp._ppp.Value)
            ' Flags a = 4 with a non-zero change, and a of 1 to 3 or 6 to 8 with a zero change.
            ' Codes 0 and 5 are not tested.
            If ((Pa = 4 AndAlso P3 > (0)) _
                OrElse (P3 = 0 AndAlso (Pa >= 1 AndAlso Pa <= 3)) _
                OrElse (P3 = 0 AndAlso (Pa >= 6 AndAlso Pa <= 8))) Then
                Message.Add("خطا در مقدار نحوه تغییرات فشار")
                Message.Add("Error in pressure change characteristic value")
            End If
        End If
        '----------------------------Check 5
        If (Not Me._8NhCLCMCH._Nh.Value.Replace("/", "").Trim = "") Then

            ' Flags any of these: Nh above N; Nh = 0 with a height h other than 9; Nh > 0 with CL
            ' and CM both 0; N = 9 with any of CL, CM, CH or h filled; N = 0 with a first-layer Ns
            ' above 0; N ≥ 1 with Nh and CH both 0.
            If Val(Me._Nddff._N.Value) < Val(Me._8NhCLCMCH._Nh.Value) _
                OrElse (Val(Me._8NhCLCMCH._Nh.Value) = 0 AndAlso ((Not Me._iRixhVV._h.Value.Replace("/", "").Trim = "" AndAlso Val(Me._iRixhVV._h.Value) <> 9))) _
                OrElse (Val(Me._8NhCLCMCH._Nh.Value) > 0 AndAlso (Val(Me._8NhCLCMCH._CL.Value) = 0 AndAlso Val(Me._8NhCLCMCH._CM.Value) = 0)) _
                OrElse (Val(Me._Nddff._N.Value) = (9) _
                    AndAlso ((Not Me._8NhCLCMCH._CL.Value.Replace("/", "").Trim = "" OrElse Not Me._8NhCLCMCH._CM.Value.Replace("/", "").Trim = "") _
                             OrElse (Not Me._8NhCLCMCH._CH.Value.Replace("/", "").Trim = "") _
                             OrElse (Not Me._iRixhVV._h.Value.Replace("/", "").Trim = ""))) _
                OrElse (Val(Me._Nddff._N.Value) = (0) _
                    AndAlso (Val(Me._8NsChshs_1._Ns.Value) > 0)) _
                OrElse (Val(Me._Nddff._N.Value) >= (1) AndAlso (Val(Me._8NhCLCMCH._Nh.Value) = 0 AndAlso Val(Me._8NhCLCMCH._CH.Value) = 0)) Then
                ' Added once for any of the cloud conditions above, however many of them hold.
                Message.Add("خطا در مقادیر ابرها")
                Message.Add("Error in cloud amounts")
            End If

        End If
        '-------------------------------------------Check 10
        If (Not Me._stationHeight = -99999 AndAlso Not Me._airPressure = -99999 AndAlso Not Me._QFF = -99999) AndAlso (Me._stationHeight < 0 AndAlso Not Me._QFF < Me._airPressure) Then
            ' E.g. a height of -20, a station pressure of 1013.0 and a QFF of 1013.0 raise this
            ' pair, because QFF is not below the station pressure.
            Message.Add("خطا در مقادیر فشار و ارتفاع ایستگاه")
            Message.Add("Error in relation between pressures and elevation of the station")
        End If
        '-------------------------------------------Check 15 
        If (Not Me._dewPoint = -99999 AndAlso Not Me._airTemperature = -99999) AndAlso Me._dewPoint > Me._airTemperature Then
            ' E.g. a dew point of 12.4 with an air temperature of 12.0 raises this pair.
            Message.Add("خطا در مقادیر دما")
            Message.Add("Error in temperature values")
        End If
        '-------------------------------------------Check 17
        If (Not Me._dewPoint = -99999 AndAlso Not Me._airTemperature = -99999) Then
            ' A spread above 5 degrees conflicts with present weather 40 to 48 in either ww or
            ' wawa. Code 49 falls outside the strict upper bound.
            If Me._airTemperature - Me._dewPoint > 5 Then
                If (Val(Me._7wwW1W2._ww.Value) >= 40 AndAlso Val(Me._7wwW1W2._ww.Value) < 49) OrElse (Val(Me._7wawaWa1Wa2._wawa.Value) >= 40 AndAlso Val(Me._7wawaWa1Wa2._wawa.Value) < 49) Then
                    Message.Add("خطا در مقادیر دما و پدیده")
                    Message.Add("Error in relation between temperature values and weather status")
                End If

            End If
        End If
        '-------------------------------------------Check 18, 19
        If (Not Me._airTemperature = -99999 AndAlso Me._airTemperature > 5 AndAlso _
                ((Val(Me._7wwW1W2._ww.Value) >= 68 AndAlso Val(Me._7wwW1W2._ww.Value) <= 79) _
                 OrElse (Val(Me._7wawaWa1Wa2._wawa.Value) >= 68 AndAlso Val(Me._7wawaWa1Wa2._wawa.Value) <= 79) _
                 OrElse (Val(Me._7wwW1W2._ww.Value) >= 83 AndAlso Val(Me._7wwW1W2._ww.Value) <= 88) _
                 OrElse (Val(Me._7wawaWa1Wa2._wawa.Value) >= 83 AndAlso Val(Me._7wawaWa1Wa2._wawa.Value) <= 88))) _
            OrElse (Not Me._airTemperature = -99999 AndAlso Me._airTemperature < -2 AndAlso _
                ((Val(Me._7wwW1W2._ww.Value) >= 50 AndAlso Val(Me._7wwW1W2._ww.Value) <= 55) _
                 OrElse (Val(Me._7wawaWa1Wa2._wawa.Value) >= 50 AndAlso Val(Me._7wawaWa1Wa2._wawa.Value) <= 55) _
                 OrElse (Val(Me._7wwW1W2._ww.Value) > 58 AndAlso Val(Me._7wwW1W2._ww.Value) < 65) _
                 OrElse (Val(Me._7wawaWa1Wa2._wawa.Value) > 58 AndAlso Val(Me._7wawaWa1Wa2._wawa.Value) < 65) _
                 OrElse (Val(Me._7wwW1W2._ww.Value) >= 68 AndAlso Val(Me._7wwW1W2._ww.Value) <= 69) _
                 OrElse (Val(Me._7wawaWa1Wa2._wawa.Value) >= 68 AndAlso Val(Me._7wawaWa1Wa2._wawa.Value) <= 69) _
                 OrElse (Val(Me._7wwW1W2._ww.Value) >= 80 AndAlso Val(Me._7wwW1W2._ww.Value) <= 82) _
                 OrElse (Val(Me._7wawaWa1Wa2._wawa.Value) >= 80 AndAlso Val(Me._7wawaWa1Wa2._wawa.Value) <= 82))) Then
            ' Warm branch: above 5 degrees with ww or wawa 68 to 79 or 83 to 88. Cold branch:
            ' below -2 with 50 to 55, 59 to 64, 68 and 69, or 80 to 82. E.g. 7.0 degrees with ww
            ' 71 raises it. Val of a blank field is 0, which lies in no band.
            Message.Add("خطا در مقادیر دما و پدیده")
            Message.Add("Error in relation between temperature values and weather status")
        End If

        '-------------------------------------------Check 23
        If ((Not Me._iRixhVV._h.Value.Replace("/", "").Trim = "") AndAlso (Val(Me._iRixhVV._h.Value) >= 0 AndAlso Val(Me._iRixhVV._h.Value) <= 1) _
           AndAlso (Val(Me._iRixhVV._VV.Value) >= 70 AndAlso Val(Me._iRixhVV._VV.Value) <= 89)) Then
            ' Flags h of 0 or 1 with VV from 70 to 89, e.g. h "1" and VV "75". A blank h skips the
            ' test.
            Message.Add("خطا در ارتباط ارتفاع ابر و میزان دید")
            Message.Add("Error in relation between cloud height and visibility")
        End If
        '-----------------------------------------------Check 0.1
        If (Val(Me._7wwW1W2._W2.Value) > Val(Me._7wwW1W2._W1.Value)) OrElse (Val(Me._7wawaWa1Wa2._Wa2.Value) > Val(Me._7wawaWa1Wa2._Wa1.Value)) Then
            ' Past weather must not rise from W1 to W2, e.g. W1 2 and W2 5 raise it. Blank fields
            ' count as 0.
            Message.Add("خطا در اولویت ورود پدیده")
            Message.Add("Error in periority of past phenomena report")
        End If
        '-----------------------------------------------Check 1.1
        If (Val(Me._Nddff._N.Value) = 9) Then
            ' For N 9, a message comes from any non-blank ww or wawa below 39, from codes 40, 41,
            ' 42, 44, 46, 48 or 50, or from 79 and above. A blank field gives CInt(Val) 0, which
            ' is outside the list and fails the 79 test, so an unset group adds nothing.
            If ((Me._7wwW1W2._ww.Value.Replace("/", "").Trim <> "") AndAlso (Val(Me._7wwW1W2._ww.Value) < 39)) _
                OrElse {40, 41, 42, 44, 46, 48, 50}.Contains(CInt(Val(Me._7wwW1W2._ww.Value))) _
                OrElse Val(Me._7wwW1W2._ww.Value) >= 79 _
                OrElse ((Me._7wawaWa1Wa2._wawa.Value.Replace("/", "").Trim <> "") AndAlso (Val(Me._7wawaWa1Wa2._wawa.Value) < 39)) _
                OrElse {40, 41, 42, 44, 46, 48, 50}.Contains(CInt(Val(Me._7wawaWa1Wa2._wawa.Value))) _
                OrElse Val(Me._7wawaWa1Wa2._wawa.Value) >= 79 Then
                Message.Add("خطا در ارتباط مقدار ابر و نوع پدیده")
                Message.Add("Error in relation between cloud amount and phenomena")
            End If
        Else
            ' Applies when N is present and not 9. These codes then conflict with the reported
            ' amount.
            If (Me._Nddff._N.Value.Replace("/", "").Trim <> "") AndAlso ({43, 45, 47, 49, 74, 75}.Contains(CInt(Val(Me._7wwW1W2._ww.Value))) OrElse {43, 45, 47, 49, 74, 75}.Contains(CInt(Val(Me._7wawaWa1Wa2._wawa.Value)))) Then
                Message.Add("خطا در ارتباط مقدار ابر و نوع پدیده")
                Message.Add("Error in relation between cloud amount and phenomena")
            End If

        End If
        '-----------------------------------------------Check 1.4
        If (Not Me._Nddff._N.Value.Replace("/", "").Trim = "") AndAlso Val(Me._Nddff._N.Value) = (0) AndAlso ({3, 14, 15, 16, 17, 19}.Contains(CInt(Val(Me._7wwW1W2._ww.Value))) OrElse {3, 14, 15, 16, 17, 19}.Contains(CInt(Val(Me._7wawaWa1Wa2._wawa.Value)))) Then
            ' With N present and 0, codes 3, 14 to 17 and 19 in either group conflict; e.g. N "0"
            ' with ww "17" raises this pair.
            Message.Add("خطا در ارتباط مقدار ابر و نوع پدیده")
            Message.Add("Error in relation between cloud amount and phenomena")
        End If
        '-----------------------------------------------Check 2.1.1
        If (Not Me._relativeHumidity = -99999) Then
            ' ww 41 to 49 needs humidity of at least 90. ww 51 to 94 other than 60, 70 and 80, and
            ' also 96 and 99, need at least 70. E.g. ww 61 with 65 percent raises this pair.
            If (Val(Me._7wwW1W2._ww.Value) >= 41 AndAlso Val(Me._7wwW1W2._ww.Value) <= 49 AndAlso Me._relativeHumidity < 90) _
                OrElse (((Val(Me._7wwW1W2._ww.Value) >= 50 AndAlso Val(Me._7wwW1W2._ww.Value) <= 94 AndAlso Not {50, 60, 70, 80}.Contains(CInt(Val(Me._7wwW1W2._ww.Value)))) _
                         OrElse {96, 99}.Contains(CInt(Val(Me._7wwW1W2._ww.Value)))) AndAlso Me._relativeHumidity < 70) Then
                Message.Add("خطا در ارتباط رطوبت نسبی و پدیده")
                Message.Add("Error in relation between relative humidity and phenomena")
            End If
            ' The wawa group gets its own test and message pair, so both groups can each add a
            ' pair in one run.
            If (Val(Me._7wawaWa1Wa2._wawa.Value) >= 41 AndAlso Val(Me._7wawaWa1Wa2._wawa.Value) <= 49 AndAlso Me._relativeHumidity < 90) _
                OrElse (((Val(Me._7wawaWa1Wa2._wawa.Value) >= 50 AndAlso Val(Me._7wawaWa1Wa2._wawa.Value) <= 94 AndAlso Not {50, 60, 70, 80}.Contains(CInt(Val(Me._7wawaWa1Wa2._wawa.Value)))) _
                         OrElse {96, 99}.Contains(CInt(Val(Me._7wawaWa1Wa2._wawa.Value)))) AndAlso Me._relativeHumidity < 70) Then
                Message.Add("خطا در ارتباط رطوبت نسبی و پدیده")
                Message.Add("Error in relation between relative humidity and phenomena")
            End If
        End If
        '-----------------------------------------------Check 2.1.2
        If (Not Me._iRixhVV._VV.Value.Replace("/", "").Trim = "") Then
            ' Three cases: VV above 40 with 52, 53, 57 or 86; VV above 10 with 41 to 49 or the
            ' listed codes; VV 10 or less, or above 40, with 10, 28, 72 or 73. E.g. VV 45 with ww
            ' 53 raises it.
            If (Val(Me._iRixhVV._VV.Value) > (40) AndAlso ({52, 53, 57, 86}.Contains(CInt(Val(Me._7wwW1W2._ww.Value))) OrElse {52, 53, 57, 86}.Contains(CInt(Val(Me._7wawaWa1Wa2._wawa.Value))))) _
                OrElse (Val(Me._iRixhVV._VV.Value) > (10) AndAlso _
                    ((Val(Me._7wwW1W2._ww.Value) >= 41 AndAlso Val(Me._7wwW1W2._ww.Value) <= 49) _
                     OrElse {11, 12, 30, 31, 32, 33, 34, 35, 54, 55, 74, 75}.Contains(CInt(Val(Me._7wwW1W2._ww.Value))) _
                     OrElse (Val(Me._7wawaWa1Wa2._wawa.Value) >= 41 AndAlso Val(Me._7wawaWa1Wa2._wawa.Value) <= 49) _
                     OrElse {11, 12, 30, 31, 32, 33, 34, 35, 54, 55, 74, 75}.Contains(CInt(Val(Me._7wawaWa1Wa2._wawa.Value))))) _
                OrElse ((Val(Me._iRixhVV._VV.Value) <= (10) OrElse Val(Me._iRixhVV._VV.Value) > (40)) AndAlso _
                    ({10, 28, 72, 73}.Contains(CInt(Val(Me._7wwW1W2._ww.Value))) OrElse {10, 28, 72, 73}.Contains(CInt(Val(Me._7wawaWa1Wa2._wawa.Value))))) Then
                Message.Add("خطا در ارتباط میزان دید و نوع پدیده")
                Message.Add("Error in relation between visibility and phenomena")
            End If
        End If
        '-----------------------------------------------Check 3.4
        If (Not Me._8NsChshs_1._hshs.Value.Replace("/", "").Trim = "") Then
            If (Not Me._8NsChshs_2._hshs.Value.Replace("/", "").Trim = "") Then
                ' Heights are compared only while consecutive layers have hshs, e.g. 20 then 15
                ' raises this pair. A blank layer ends the chain.
                If Val(Me._8NsChshs_1._hshs.Value) > Val(Me._8NsChshs_2._hshs.Value) Then
                    Message.Add("خطا در اولویت ورود ابرها")
                    Message.Add("Error in priority of cloud report")
                End If
                If (Not Me._8NsChshs_3._hshs.Value.Replace("/", "").Trim = "") Then
                    If Val(Me._8NsChshs_2._hshs.Value) > Val(Me._8NsChshs_3._hshs.Value) Then
                        Message.Add("خطا در اولویت ورود ابرها")
                        Message.Add("Error in priority of cloud report")
                    End If
                    If (Not Me._8NsChshs_4._hshs.Value.Replace("/", "").Trim = "") Then
                        If Val(Me._8NsChshs_3._hshs.Value) > Val(Me._8NsChshs_4._hshs.Value) Then
                            Message.Add("خطا در اولویت ورود ابرها")
                            Message.Add("Error in priority of cloud report")
                        End If

                    End If
                End If
            End If
        End If
        ' Cross-checks ppp against the stored pressures. E.g. 1012.3 now and 1010.8 three hours
        ' earlier give 15, which must equal Val(ppp), as for a ppp field of "015".
        If (Not Me._airPressure = -99999 AndAlso Not Me._airPressure_3h = -99999) AndAlso Not Me._5appp._ppp.Value.Replace("/", "").Trim = "" Then
            If (Not Math.Abs(MyMath.round((Me._airPressure - Me._airPressure_3h) * 10, 0, CType(2, MidpointRounding))) = Val(Me._5appp._ppp.Value)) Then
                Message.Add("خطا در محاسبه مقدار تغییرات قشار")
                Message.Add("Error in computing the pressure change")
            End If
        End If

        Try
            Dim key As SynopParameters

            ' Every key in _values has a _ranges entry, because SetParameter adds both together,
            ' including values it then rejects. A bound of Nothing is not tested. The comparisons
            ' are late-bound on Object values. An exception on any key ends the scan for the
            ' remaining keys, but messages already added are kept.
            For Each key In Me._values.Keys
                If (Not Me._ranges(key).Key Is Nothing AndAlso _values(key) < Me._ranges(key).Key) OrElse (Not Me._ranges(key).Value Is Nothing AndAlso _values(key) > Me._ranges(key).Value) Then
                    ' Both lines carry the same parameter, value and bounds, keeping the Persian
                    ' and English pair together for the filter below.
                    Message.Add(String.Format("مقدار خارج از محدوده [{0}] = {1} , ({2},{3})", [Enum].GetName(GetType(SynopParameters), key), Me._values(key), Me._ranges(key).Key.ToString, Me._ranges(key).Value.ToString))
                    Message.Add(String.Format("Out of range value [{0}] = {1} , ({2},{3})", [Enum].GetName(GetType(SynopParameters), key), Me._values(key), Me._ranges(key).Key.ToString, Me._ranges(key).Value.ToString))
                End If
            Next
        Catch ex As Exception

        End Try
        '----------------------------------------despatch message
        Try
            ' Even positions hold the Persian lines and odd positions the English ones. With both
            ' flags True the two languages stay interleaved.
            RetVal = String.Join(vbCrLf, Message.Where(Function(a, index) (Farsi AndAlso (index Mod 2) = 0) OrElse (English AndAlso (index Mod 2) = 1)).ToArray())
        Catch ex As Exception
        End Try

        ' Returns an empty string when no check fires, since joining an empty sequence gives "".
        Return RetVal
    End Function

    'AAXX 05041
    '56333 11283 11071 42255 52049 =
    '
    '333 1AC24 20003 52008

    '"333 1AC24 20003 52008 93501 30000 49000 = "
    'aaxx 39351
    '82783 01021 10028 21030 42333 91499 =

    ''AAXX 0649, 39368, 11078, 00010, 10041, 20088, 39233, 42065, 45631, 5500 9, 60830, 70101, 8 1370, =
    Public Function GenerateReport() As String
        ' Builds the report text from the current groups and fields. Groups are added only for the
        ' hours and conditions below. Any exception makes "REP???" the whole result.
        Dim RetVal As String

        ' Collects section 333, starting from its marker. It is appended only if something was
        ' added after the marker.
        Dim s333andOthers As String
        ' Collects section 555; its first two groups are appended unconditionally.
        Dim s555 As String
        ' Assigned only inside the Coastal branch.
        Dim section2 As String
        Try

            ' Accumulates the whole report. Later steps only append to it, so group order follows
            ' the code order below.
            Dim Header_new As String
            ' At clock hour 23 the 00 term of today's date is dated to the next day; a Day or Time
            ' set otherwise (the service sets tomorrow's Day for that term) is written as set.
            ' AddDays(1) handles the month end, e.g. day 31 in a 31-day month gives 01.
            If Now.Hour = 23 AndAlso CInt(Me.Time) = 0 AndAlso Me.Day = Now.Day Then
                Header_new = "AAXX " & Format((New Date(Now.Year, Now.Month, Me.Day)).AddDays(1).Day, "00") & "00" & Me.iw & " " & Me.StationCode
                ' Logs the next-day value used in the header.
                mduMain.WriteLogStandardReports("AAXX,=" & Format((New Date(Now.Year, Now.Month, Me.Day)).AddDays(1).Day, "00"))
            Else
                ' E.g. Day 5, Time 6 and iw 1 give "AAXX 05061", followed by the station code.
                Header_new = "AAXX " & Format(Me.Day, "00") & Format(CInt(Me.Time), "00") & Me.iw & " " & Me.StationCode
            End If

            '_iRixhVV
            If Not Me._Nddff._ff.Value.Trim = "" Then
                ' A non-zero speed with direction 00 becomes 36. A speed under 1 then forces both
                ' to 00. The second test runs last, so it overrides the first.
                If Val(Me._Nddff._ff.Value) > 0 AndAlso Val(Me._Nddff._dd.Value) = 0 Then
                    Me._Nddff._dd.Value = "36"
                End If
                If Val(Me._Nddff._ff.Value) < 1 Then
                    Me._Nddff._dd.Value = "00"
                    Me._Nddff._ff.Value = "00"
                End If
            End If

            ' A "6////" precipitation group gives iR 4 and any other text gives 1, replacing the
            ' value the Time setter chose. Other hours keep the setter's value.
            If Me._time Mod 6 = 0 Then
                If Me._6RRRtR.ToString = "6////" Then Me._iRixhVV._iR.Value = 4 Else Me._iRixhVV._iR.Value = 1
            End If
            ' Appended after the wind adjustments above, so the adjusted dd and ff are what the
            ' report carries.
            Header_new &= " " & Me._iRixhVV.ToString & " " & Me._Nddff.ToString
            '_1snTTT
            If Me._Nddff._ff.Value = "99" Then
                ' ff "99" marks a speed carried in 00fff. If fff holds only slashes it becomes
                ' "099", so the group is not written empty.
                If Me._00fff._fff.Value.Replace("/", "") = "" Then Me._00fff._fff.Value = "099"
                Header_new &= " " & Me._00fff.ToString
            End If
            ' Groups 1, 2 and 3 are written on every report, even when they hold only slashes.
            Header_new &= " " & Me._1snTTT.ToString & " " & Me._2snTdTdTd.ToString & " " & Me._3P0P0P0P0.ToString

            ' Groups 4 and 5 are likewise written on every report.
            Header_new &= " " & Me._4PPPP.ToString & " " & Me._5appp.ToString

            '_6RRRtR
            '_7wwW1W2
            If MDL_Assign.mysyn.Time = 5 Or MDL_Assign.mysyn.Time = ISYNOP_IR.Times._06 Or _
               MDL_Assign.mysyn.Time = 23 Or MDL_Assign.mysyn.Time = ISYNOP_IR.Times._00 Or _
               MDL_Assign.mysyn.Time = 11 Or MDL_Assign.mysyn.Time = ISYNOP_IR.Times._12 Or _
               MDL_Assign.mysyn.Time = 17 Or MDL_Assign.mysyn.Time = ISYNOP_IR.Times._18 Then
                ' At hours divisible by 6, an all-missing "6////" group is left out and iR becomes
                ' 4. iR was already set above, before the iRixhVV text was appended.
                If Me._time Mod 6 = 0 And Me._6RRRtR.ToString = "6////" Then
                    Me._iRixhVV._iR.Value = 4
                Else
                    ' At 05, 11, 17 and 23 the Mod 6 test fails, so group 6 is written even as
                    ' "6////". The hour list is tested on MDL_Assign.mysyn.Time, not on this
                    ' instance's Time.
                    Header_new &= " " & Me._6RRRtR.ToString
                End If
            End If

            ' Group 7 is written only for ix 1 (ww) or ix 4 (wawa). The ObservationType setter
            ' leaves ix at 2 or 6, and then neither group is written.
            If Me._iRixhVV._ix.Value = "1" Then Header_new &= " " & Me._7wwW1W2.ToString
            If Me._iRixhVV._ix.Value = "4" Then Header_new &= " " & Me._7wawaWa1Wa2.ToString

            '_8NhCLCMCH
            If Not Me._iRixhVV._h.ToString = "/" AndAlso
            Val(Me._Nddff._N.Value) <> 0 AndAlso
            Val(Me._Nddff._N.Value) <> 9 Then
                ' Group 8 needs an h whose text is not "/" and an N other than 0 and 9. A blank N
                ' gives Val 0 and also leaves it out.
                Header_new &= " " & Me._8NhCLCMCH.ToString
            End If
            ' Group 9 is written only when GG plus gg is above 0.
            If Val(Me._9GGgg._GG_U.Value) + Val(Me._9GGgg._gg_L.Value) > 0 Then
                ' E.g. GG "12" and gg "00" give 12, so the group is written. Blank fields add 0.
                Header_new &= " " & Me._9GGgg.ToString
            End If

            ' Section 222 is built only for coastal stations. Each subgroup is added only when its
            ' strings have the exact width, so an unset "" value drops that subgroup.
            If Coastal Then

                ' Rebuilt on each call.
                section2 = ""
                ' Ds and vs are joined without length checks, so their text goes into the 222
                ' group exactly as stored.
                section2 &= " 222" & Section_2.Ds_TrueDirectionOfResultantDisplacementOfTheShipDuringTheThreeHoursPrecedingTheTimeOfObservation & Section_2.vs_ShipsAverageSpeedMadeGoodDuringTheThreeHoursPrecedingTheTimeOfObservation
                ' E.g. "1125" gives " 01125". A value of any other length, including "", leaves
                ' this subgroup out.
                If Section_2.ssTwTwTw_SignAndTypeAndSeaSurfaceTemperature.Length = 4 Then section2 &= " 0" & Section_2.ssTwTwTw_SignAndTypeAndSeaSurfaceTemperature

                If (Section_2.PwaPwa_PeriodOfWavesObtainedByInstrumentalMethodsInSeconds.Length = 2) AndAlso (Section_2.HwaHwa_HeightOfWavesObtainedByInstrumentalMethodsInUnitsOfHalfMetre.Length = 2) Then
                    ' E.g. period "08" and height "03" give " 10803".
                    section2 &= " 1" & Section_2.PwaPwa_PeriodOfWavesObtainedByInstrumentalMethodsInSeconds & Section_2.HwaHwa_HeightOfWavesObtainedByInstrumentalMethodsInUnitsOfHalfMetre
                End If
                If (Section_2.PwPw_PeriodOfWindWavesInSeconds.Length = 2) AndAlso (Section_2.HwHw_HeightOfWindWavesInUnitsOfHalfMetre.Length = 2) Then
                    ' Same layout with a leading 2, e.g. "05" and "02" give " 20502".
                    section2 &= " 2" & Section_2.PwPw_PeriodOfWindWavesInSeconds & Section_2.HwHw_HeightOfWindWavesInUnitsOfHalfMetre
                End If
                If (Section_2.dw1dw1_TrueDirectionInTensOfDegreesFromWhichSwellWavesAreComing.Length = 2) AndAlso (Section_2.dw2dw2_TrueDirectionInTensOfDegreesFromWhichSwellWavesAreComing.Length = 2) Then
                    ' Both swell directions go into one group, e.g. "27" and "31" give " 32731".
                    section2 &= " 3" & Section_2.dw1dw1_TrueDirectionInTensOfDegreesFromWhichSwellWavesAreComing & Section_2.dw2dw2_TrueDirectionInTensOfDegreesFromWhichSwellWavesAreComing
                End If

                If (Section_2.Pw1Pw1_PeriodOfSwellWavesInSeconds.Length = 2) AndAlso (Section_2.Hw1Hw1_HeightOfSwellWavesInUnitsOfHalfMetre.Length = 2) Then
                    ' Swell system 1, e.g. "10" and "04" give " 41004".
                    section2 &= " 4" & Section_2.Pw1Pw1_PeriodOfSwellWavesInSeconds & Section_2.Hw1Hw1_HeightOfSwellWavesInUnitsOfHalfMetre
                End If
                If (Section_2.Pw2Pw2_PeriodOfSwellWavesInSeconds.Length = 2) AndAlso (Section_2.Hw2Hw2_HeightOfSwellWavesInUnitsOfHalfMetre.Length = 2) Then
                    ' Swell system 2 uses the leading digit 5.
                    section2 &= " 5" & Section_2.Pw2Pw2_PeriodOfSwellWavesInSeconds & Section_2.Hw2Hw2_HeightOfSwellWavesInUnitsOfHalfMetre
                End If
                If Section_2.HwaHwaHwa_HeightOfWavesObtainedByInstrumentalMethodsInUnitsOfTenthOfMetre.Length = 3 Then
                    ' The three stored characters follow " 70", so "015" gives " 70015".
                    section2 &= " 70" & Section_2.HwaHwaHwa_HeightOfWavesObtainedByInstrumentalMethodsInUnitsOfTenthOfMetre
                End If
                If Section_2.swTbTbTb_SignAndTypeAndWetBulbTemperatureInTenthsOfDegreesCelsius.Length = 4 Then
                    ' The four stored characters follow " 8", e.g. "0123" gives " 80123".
                    section2 &= " 8" & Section_2.swTbTbTb_SignAndTypeAndWetBulbTemperatureInTenthsOfDegreesCelsius
                End If


                ' With the "/" defaults for Ds and vs and no subgroups, section2 is " 222//",
                ' exactly 6 characters, and the section is left out.
                If section2.Length <= 6 AndAlso Section_2.Ds_TrueDirectionOfResultantDisplacementOfTheShipDuringTheThreeHoursPrecedingTheTimeOfObservation = "/" AndAlso Section_2.vs_ShipsAverageSpeedMadeGoodDuringTheThreeHoursPrecedingTheTimeOfObservation = "/" Then

                Else
                    ' Reached whenever a subgroup was added or Ds or vs is not "/". E.g. Ds "1"
                    ' with no subgroups still writes " 2221/".
                    Header_new &= section2
                End If

            End If

            ' The " 333" marker is kept only if some group follows it, i.e. the length goes above
            ' 4.
            s333andOthers = " 333"
            Try
                ' At 03 only the minimum temperature group is added. Both IIf branches build the
                ' same text, so it is added even when it is all slashes.
                If Me._time = ISYNOP_IR.Times._03 Then
                    ' IIf evaluates both branches, so every ToString here runs whatever the
                    ' condition.
                    s333andOthers &= IIf(Me._2snTnTnTn.ToString.Replace("/", "").Length > 1, " " & Me._2snTnTnTn.ToString, " " & Me._2snTnTnTn.ToString)
                End If
                Try
                    ' This inner Try covers only the 06 groups. The whole concatenation is
                    ' evaluated before &=, so a failure adds none of them, and the other hours
                    ' still run.
                    If Me._time = ISYNOP_IR.Times._06 Then
                        ' At 06 this adds at least " 3//// 5////" unless an exception occurs, so
                        ' the 333 section is written at that hour. Group 4 is added only when it
                        ' has data and E is blank, and 7R24 only when it has data.
                        s333andOthers &= IIf(Me._3ESnTgTg.ToString.Replace("/", "").Length > 1, " " & Me._3ESnTgTg.ToString, " 3////") & _
                                                      IIf(Me._4E_prime_sss.ToString.Replace("/", "").Length > 1, IIf(Me._3ESnTgTg._E.Value.Replace("/", "") <> "", "", " " & Me._4E_prime_sss.ToString), "") & _
                                                        IIf(Me._5EEEiE.ToString.Replace("/", "").Length > 2, " " & Me._5EEEiE.ToString, " 5////") & _
                                                        IIf(Me._7R24R24R24R24.ToString.Replace("/", "").Length > 1, " " & Me._7R24R24R24R24.ToString, "")

                    End If
                Catch ex As Exception
                End Try
                If Me._time = ISYNOP_IR.Times._15 Then
                    ' At 15 the maximum temperature group is added whether or not it has data.
                    s333andOthers &= IIf(Me._1snTxTxTx.ToString.Replace("/", "").Length > 1, " " & Me._1snTxTxTx.ToString, " " & Me._1snTxTxTx.ToString)
                End If

                ' At 18 the radiation groups follow 55SSS in this fixed order, the same order the
                ' decoder reads. Format "0000" pads to four digits but does not cap larger values.
                If Me._time = ISYNOP_IR.Times._18 Then
                    ' 55SSS needs more than two non-slash characters; otherwise " 55///" takes its
                    ' place.
                    s333andOthers &= IIf(Me._55SSS.ToString.Replace("/", "").Length > 2, " " & Me._55SSS.ToString, " 55///")
                    ' Each radiation value is written only when set, as its digit and Format
                    ' "0000", e.g. 1234 gives " 01234".
                    If Not Me.Positive_Net_Radiation = -99999 Then s333andOthers &= " 0" & Format(Me.Positive_Net_Radiation, "0000")
                    If Not Me.Negative_Net_Radiation = -99999 Then s333andOthers &= " 1" & Format(Me.Negative_Net_Radiation, "0000")
                    ' The J5 group is added between radiation groups 1 and 3, and only when it has
                    ' data.
                    s333andOthers &= IIf(Me._J5F24F24F24F24.ToString.Replace("/", "").Length > 1, " " & Me._J5F24F24F24F24.ToString, "")
                    If Not Me.Diffused_Solar_Radiation = -99999 Then s333andOthers &= " 3" & Format(Me.Diffused_Solar_Radiation, "0000")
                    If Not Me.Downward_Longwave_Radiation = -99999 Then s333andOthers &= " 4" & Format(Me.Downward_Longwave_Radiation, "0000")
                    If Not Me.Upward_Longwave_Radiation = -99999 Then s333andOthers &= " 5" & Format(Me.Upward_Longwave_Radiation, "0000")
                    If Not Me.Shortwave_Radiation = -99999 Then s333andOthers &= " 6" & Format(Me.Shortwave_Radiation, "0000")
                    ' Net shortwave and direct solar radiation each follow their own 55507 or
                    ' 55508 marker, with a leading 5.
                    If Not Me.Net_Shortwave_Radiation = -99999 Then s333andOthers &= " 55507 5" & Format(Me.Net_Shortwave_Radiation, "0000")
                    If Not Me.Direct_Solar_Radiation = -99999 Then s333andOthers &= " 55508 5" & Format(Me.Direct_Solar_Radiation, "0000")
                End If
            Catch ex As Exception
            End Try
            '_8NsChshs
            If Not Me._Nddff._N.Value.Replace("/", "").Trim = "" Then
                ' When group 8NhCLCMCH has data but layer 1 holds only slashes, no layer is
                ' written. Substring(1) drops each group's leading character before the
                ' comparison.
                If Me._8NhCLCMCH.ToString.Substring(1) <> "////" AndAlso Me._8NsChshs_1.ToString.Substring(1) = "////" Then

                Else
                    ' Layer 1 is added when its text has more than one non-slash character.
                    If Me._8NsChshs_1.ToString.Replace("/", "").Length > 1 Then
                        s333andOthers &= " " & Me._8NsChshs_1.ToString
                    End If
                    ' Layers 2 to 4 are added in a chain, each only when the one before it was.
                    ' Each must have something other than "////" after its first character.
                    If Me._8NsChshs_2.ToString.Substring(1) <> "////" Then
                        s333andOthers &= " " & Me._8NsChshs_2.ToString
                        If Me._8NsChshs_3.ToString.Substring(1) <> "////" Then
                            s333andOthers &= " " & Me._8NsChshs_3.ToString
                            If Me._8NsChshs_4.ToString.Substring(1) <> "////" Then
                                s333andOthers &= " " & Me._8NsChshs_4.ToString
                            End If
                        End If
                    End If
                End If
            End If

            ' Fresh snow is written as 90768 931 plus the code from _get_fresh_snow. This happens
            ' only when 4E'sss has data, E is blank and Fresh_Snow is set.
            If Me._4E_prime_sss.ToString.Replace("/", "").Length > 1 AndAlso _
                Me._3ESnTgTg._E.Value.Replace("/", "") = "" AndAlso Not Me.Fresh_Snow = -99999 Then
                ' E.g. a Fresh_Snow of 12.3 gives code "12" and the text " 90768 93112".
                s333andOthers &= " 90768 931" & _get_fresh_snow()
            End If

            ' E.g. at 09 with N blank and no fresh snow written, s333andOthers is still " 333" and
            ' is left out.
            If s333andOthers.Length > 4 Then
                Header_new &= s333andOthers
            End If

            'section5
            s555 = " 555"
            ' The first character of the 9snTwTwTw text is replaced by "1" for section 555. This
            ' group and group 29 are always appended, so " 555" is always written.
            s555 &= IIf(Me._9snTwTwTw.ToString.Replace("/", "").Length > 1, " 1" & Me._9snTwTwTw.ToString.Substring(1), " 1////")

            ' Both SetParameter and the RelativeHumidity property set this field.
            If Not Me._relativeHumidity = -99999 Then
                ' Humidity is rounded to a whole number and padded to three digits, e.g. 45
                ' becomes "29045".
                s555 &= " 29" & Format(MyMath.round(Me._relativeHumidity, 0, CType(2, MidpointRounding)), "000")
            Else
                ' An unset humidity still writes the group, with slashes.
                s555 &= " 29///"
            End If

            ' Groups 3 and 4 (24 h maximum wind and gust) are written only at 21. A speed of 0
            ' gives 30000 or 40000, and a missing speed keeps the direction with "//". Direction 0
            ' is written as 36, and speed is capped at 99. E.g. direction 275 and speed 18 give
            ' 275 \ 10 = 27 and "32718".
            If Me._time = ISYNOP_IR.Times._21 Then
                ' Speed is tested first. Zero writes 30000 whatever the direction, and -99999
                ' writes slashes for the speed.
                If Me.Wind_Speed_Max_24h = 0 Then
                    s555 &= " 30000"
                ElseIf Me.Wind_Speed_Max_24h = -99999 Then
                    If Me.Wind_Direction_Max_24h = -99999 Then
                        s555 &= " 3////"
                    Else
                        ' E.g. direction 270 with no speed gives " 327//". Mod 100 keeps only two
                        ' digits.
                        s555 &= " 3" & Format(((Me.Wind_Direction_Max_24h \ 10) Mod 100), "00") & "//"
                    End If
                Else
                    If Me.Wind_Direction_Max_24h = 0 Then
                        ' E.g. direction 0 with speed 12 gives " 33612".
                        s555 &= " 336" & Format(Math.Min(99, Me.Wind_Speed_Max_24h), "00")
                    ElseIf Me.Wind_Direction_Max_24h = -99999 Then
                        ' E.g. a missing direction with speed 120 gives " 3//99" after the cap.
                        s555 &= " 3//" & Format(Math.Min(99, Me.Wind_Speed_Max_24h), "00")
                    Else
                        s555 &= " 3" & Format(((Me.Wind_Direction_Max_24h \ 10) Mod 100), "00") & Format(Math.Min(99, Me.Wind_Speed_Max_24h), "00")
                    End If
                End If

                ' The gust uses the same rules with a leading 4.
                If Me.Wind_Speed_Gust_24h = 0 Then
                    s555 &= " 40000"
                ElseIf Me.Wind_Speed_Gust_24h = -99999 Then
                    If Me.Wind_Direction_Gust_24h = -99999 Then
                        s555 &= " 4////"
                    Else
                        ' E.g. direction 90 with no gust speed gives " 409//".
                        s555 &= " 4" & Format(((Me.Wind_Direction_Gust_24h \ 10) Mod 100), "00") & "//"
                    End If

                Else
                    If Me.Wind_Direction_Gust_24h = 0 Then
                        s555 &= " 436" & Format(Math.Min(99, Me.Wind_Speed_Gust_24h), "00")
                    ElseIf Me.Wind_Direction_Gust_24h = -99999 Then
                        s555 &= " 4//" & Format(Math.Min(99, Me.Wind_Speed_Gust_24h), "00")
                    Else
                        ' E.g. direction 340 with speed 25 gives " 43425".
                        s555 &= " 4" & Format(((Me.Wind_Direction_Gust_24h \ 10) Mod 100), "00") & Format(Math.Min(99, Me.Wind_Speed_Gust_24h), "00")
                    End If
                End If
            End If

            If s555.Length > 4 Then
                Header_new &= s555
            End If
            ' Soil temperatures (66666) are written only at 03, 09 and 15, and only when at least
            ' one depth is set. The depth digits are 0, 1, 2, 3, 5 and 9. Each group carries a
            ' sign digit (1 for below zero) and the value in tenths, e.g. -2.3 at 10 cm gives
            ' "11023". Unset depths are written as slashes.
            If (Me._time = ISYNOP_IR.Times._03 OrElse Me._time = ISYNOP_IR.Times._09 OrElse Me._time = ISYNOP_IR.Times._15) Then
                If (Not Me.Soil_Temp_5cm = -99999 OrElse Not Me.Soil_Temp_10cm = -99999 OrElse Not Me.Soil_Temp_20cm = -99999 OrElse Not Me.Soil_Temp_30cm = -99999 OrElse Not Me.Soil_Temp_50cm = -99999 OrElse Not Me.Soil_Temp_100cm = -99999) Then
                    Header_new &= " 66666"
                    If Not Me.Soil_Temp_5cm = -99999 Then
                        ' E.g. 12.34 at 5 cm gives 123 tenths and " 00123". Math.Abs keeps the
                        ' digits positive because the sign digit already carries the sign.
                        Header_new &= " 0" & IIf(Me.Soil_Temp_5cm < 0, "1", "0") & Format(Math.Abs(MyMath.round(Me.Soil_Temp_5cm * 10, 0, CType(2, MidpointRounding))), "000")
                    Else
                        ' A missing depth is still written, so at these hours all six depth groups
                        ' appear once any depth is set.
                        Header_new &= " 0////"
                    End If
                    If Not Me.Soil_Temp_10cm = -99999 Then
                        Header_new &= " 1" & IIf(Me.Soil_Temp_10cm < 0, "1", "0") & Format(Math.Abs(MyMath.round(Me.Soil_Temp_10cm * 10, 0, CType(2, MidpointRounding))), "000")
                    Else
                        Header_new &= " 1////"
                    End If
                    If Not Me.Soil_Temp_20cm = -99999 Then
                        ' 20 cm uses depth digit 2, e.g. 4.5 gives " 20045".
                        Header_new &= " 2" & IIf(Me.Soil_Temp_20cm < 0, "1", "0") & Format(Math.Abs(MyMath.round(Me.Soil_Temp_20cm * 10, 0, CType(2, MidpointRounding))), "000")
                    Else
                        Header_new &= " 2////"
                    End If
                    If Not Me.Soil_Temp_30cm = -99999 Then
                        Header_new &= " 3" & IIf(Me.Soil_Temp_30cm < 0, "1", "0") & Format(Math.Abs(MyMath.round(Me.Soil_Temp_30cm * 10, 0, CType(2, MidpointRounding))), "000")
                    Else
                        Header_new &= " 3////"
                    End If

                    If Not Me.Soil_Temp_50cm = -99999 Then
                        ' 50 cm uses depth digit 5, e.g. 8.0 gives " 50080".
                        Header_new &= " 5" & IIf(Me.Soil_Temp_50cm < 0, "1", "0") & Format(Math.Abs(MyMath.round(Me.Soil_Temp_50cm * 10, 0, CType(2, MidpointRounding))), "000")
                    Else
                        Header_new &= " 5////"
                    End If
                    If Not Me.Soil_Temp_100cm = -99999 Then
                        ' 100 cm uses depth digit 9, e.g. -0.5 gives " 91005".
                        Header_new &= " 9" & IIf(Me.Soil_Temp_100cm < 0, "1", "0") & Format(Math.Abs(MyMath.round(Me.Soil_Temp_100cm * 10, 0, CType(2, MidpointRounding))), "000")
                    Else
                        Header_new &= " 9////"
                    End If
                End If
            End If

            ' Soil moisture (77777) is written at the same hours. The two-digit depth codes are
            ' 00, 10, 20, 30, 50, 70 and 99, each followed by the value rounded to three digits,
            ' e.g. 23 at 20 cm gives "20023".
            If (Me._time = ISYNOP_IR.Times._03 OrElse Me._time = ISYNOP_IR.Times._09 OrElse Me._time = ISYNOP_IR.Times._15) Then
                If (Not Me.Soil_Moisture_5cm = -99999 OrElse Not Me.Soil_Moisture_10cm = -99999 OrElse Not Me.Soil_Moisture_20cm = -99999 OrElse Not Me.Soil_Moisture_30cm = -99999 OrElse Not Me.Soil_Moisture_50cm = -99999 OrElse Not Me.Soil_Moisture_70cm = -99999 OrElse Not Me.Soil_Moisture_100cm = -99999) Then
                    Header_new &= " 77777"

                    If Not Me.Soil_Moisture_5cm = -99999 Then
                        ' E.g. 23.4 rounds to 23 and gives " 00023".
                        Header_new &= " 00" & Format(MyMath.round(Me.Soil_Moisture_5cm, 0, CType(2, MidpointRounding)), "000")
                    Else
                        ' As with soil temperature, each missing depth writes slashes, so all
                        ' seven groups appear.
                        Header_new &= " 00///"
                    End If
                    If Not Me.Soil_Moisture_10cm = -99999 Then
                        ' E.g. 31.6 at 10 cm rounds to 32 and gives " 10032".
                        Header_new &= " 10" & Format(MyMath.round(Me.Soil_Moisture_10cm, 0, CType(2, MidpointRounding)), "000")
                    Else
                        Header_new &= " 10///"
                    End If
                    '----------------------------------
                    If Not Me.Soil_Moisture_20cm = -99999 Then
                        Header_new &= " 20" & Format(MyMath.round(Me.Soil_Moisture_20cm, 0, CType(2, MidpointRounding)), "000")
                    Else
                        Header_new &= " 20///"
                    End If
                    If Not Me.Soil_Moisture_30cm = -99999 Then
                        Header_new &= " 30" & Format(MyMath.round(Me.Soil_Moisture_30cm, 0, CType(2, MidpointRounding)), "000")
                    Else
                        Header_new &= " 30///"
                    End If
                    If Not Me.Soil_Moisture_50cm = -99999 Then
                        Header_new &= " 50" & Format(MyMath.round(Me.Soil_Moisture_50cm, 0, CType(2, MidpointRounding)), "000")
                    Else
                        Header_new &= " 50///"
                    End If
                    If Not Me.Soil_Moisture_70cm = -99999 Then
                        Header_new &= " 70" & Format(MyMath.round(Me.Soil_Moisture_70cm, 0, CType(2, MidpointRounding)), "000")
                    Else
                        Header_new &= " 70///"
                    End If
                    If Not Me.Soil_Moisture_100cm = -99999 Then
                        ' 100 cm uses code 99, e.g. 40 gives " 99040".
                        Header_new &= " 99" & Format(MyMath.round(Me.Soil_Moisture_100cm, 0, CType(2, MidpointRounding)), "000")
                    Else
                        Header_new &= " 99///"
                    End If

                    '----------------------------------

                End If
            End If

            ' Reached only when every step above completed.
            RetVal = Header_new
        Catch ex As Exception
            ' Replaces any partial text, so a caller gets either the full report or this marker.
            RetVal = "REP???"
        End Try
        Return RetVal
    End Function

#End Region


    ''' <summary>
    ''' Set only by DecodeReport.
    ''' </summary>
    Public ReadOnly Property isCorrection() As Boolean
        Get
            Return _iscorrection
        End Get
    End Property
    ''' <summary>
    ''' Set only by DecodeReport, from the token after SMIR.
    ''' </summary>
    Public ReadOnly Property StationID() As String
        Get
            Return _station_id
        End Get
    End Property
#Region "DECODER"
    ''' <summary>
    ''' Parses a coded report into groups and fields. Tokens are read strictly in order, and each
    ''' step stops quietly when the tokens run out. A token too short for its Substring throws; the
    ''' Catch then ends decoding with a beep and keeps everything read before it.
    ''' </summary>
    Public Sub DecodeReport(ByVal report As String)
        Try
            ' vbLf, vbCr, space and "=" all separate tokens. Line breaks and the end marker
            ' therefore never reach the group tests.
            Dim splReport() As String = report.Split(New Char() {vbLf, vbCr, " ", "="}, StringSplitOptions.RemoveEmptyEntries)
            ' A List, so that tokens before AAXX can be removed and placeholders inserted.
            Dim splReport_list As List(Of String) = splReport.ToList
            ' Any three-character token starting with CC, such as CCA, marks the report as a
            ' correction.
            Me._iscorrection = splReport_list.Any(Function(a) a.Length = 3 AndAlso a.Substring(0, 2) = "CC")
            ' Contains rather than equality, so SMIR inside a longer token also counts, and the
            ' first such token wins.
            Dim iSMIR As Integer = splReport_list.FindIndex(Function(a) a.Contains("SMIR"))
            ' AAXX is found the same way, and its index decides how the token list is aligned
            ' below.
            Dim iAAXX As Integer = splReport_list.FindIndex(Function(a) a.Contains("AAXX"))

            ' If SMIR is the last token, Item(iSMIR + 1) throws and the Catch ends decoding before
            ' any group is read.
            If iSMIR >= 0 Then
                ' The station id is the token right after the SMIR token. If there is no SMIR
                ' token, StationID stays "".
                Me._station_id = splReport_list.Item(iSMIR + 1)
            End If

            ' Tokens before AAXX are dropped, so index 1 is the YYGGiw group and index 2 the
            ' station code. Without AAXX, two "/////" placeholders push the first token to index
            ' 2, so such a report must start with the station code. Day, Time and iw then keep
            ' their previous values.
            If iAAXX >= 0 Then
                ' RemoveRange keeps the AAXX token itself at index 0.
                splReport_list.RemoveRange(0, iAAXX)
                ' E.g. "05061" gives Day 5, Time 6 and iw 1.
                Me.Day = Val(splReport_list.Item(1).Substring(0, 2))
                ' Setting Time also sets iR. The iRixhVV AutoFill below then receives the report's
                ' own iR character.
                Me.Time = Val(splReport_list.Item(1).Substring(2, 2))
                ' iw is the fifth character of YYGGiw.
                Me.iw = Val(splReport_list.Item(1).Substring(4, 1))
            Else
                splReport_list.InsertRange(0, New String() {"/////", "/////"})
            End If

            ' After alignment the station code is the third token.
            Me.StationCode = splReport_list.Item(2)

            ' iR, ix and h are single characters and VV is two, e.g. "11283" gives "1", "1", "2"
            ' and "83".
            Me._iRixhVV.AutoFill(splReport_list.Item(3).Substring(0, 1), _
                                splReport_list.Item(3).Substring(1, 1), _
                                splReport_list.Item(3).Substring(2, 1), _
                                splReport_list.Item(3).Substring(3, 2))

            ' dd gets a "0" appended to turn tens of degrees into degrees, e.g. "27" becomes
            ' "270".
            Me._Nddff.AutoFill(splReport_list.Item(4).Substring(0, 1), _
                            splReport_list.Item(4).Substring(1, 2) & "0", _
                            splReport_list.Item(4).Substring(3, 2))

            ' Group positions after Nddff vary, so ReportIndex tracks the next unread token.
            Dim ReportIndex As Integer = 5
            ' Only when ff is "99" is the next token 00fff, whose last three characters are fff,
            ' e.g. "00120" gives "120".
            If Me._Nddff._ff.Value = "99" Then
                Me._00fff.AutoFill(splReport_list.Item(ReportIndex).Substring(2, 3))
                ReportIndex += 1
                ' Each group read is followed by this bounds test, so a report that ends early
                ' returns with later groups left as they were.
                If ReportIndex >= splReport_list.Count Then Exit Sub
            End If
            ' Temperatures pass the sign digit and the three digits divided by 10, e.g. "10123"
            ' gives "1" and 12.3. All-slash digits pass "" instead of 0.
            Me._1snTTT.AutoFill(splReport_list.Item(ReportIndex).Substring(1, 1), _
                                IIf(splReport_list.Item(ReportIndex).Substring(2, 3).Replace("/", "") = "", "", Val(splReport_list.Item(ReportIndex).Substring(2, 3)) / 10))
            ' The next token is taken as the dew point whatever its first digit.
            ReportIndex += 1
            If ReportIndex >= splReport_list.Count Then Exit Sub
            ' The dew point uses the same sign and tenths rule as air temperature.
            Me._2snTdTdTd.AutoFill(splReport_list.Item(ReportIndex).Substring(1, 1), _
                                    IIf(splReport_list.Item(ReportIndex).Substring(2, 3).Replace("/", "") = "", "", Val(splReport_list.Item(ReportIndex).Substring(2, 3)) / 10))
            ReportIndex += 1
            If ReportIndex >= splReport_list.Count Then Exit Sub
            ' The four pressure digits are divided by 10 before AutoFill, e.g. "30123" gives 12.3.
            Me._3P0P0P0P0.AutoFill(IIf(splReport_list.Item(ReportIndex).Substring(1, 4).Replace("/", "") = "", "", Val(splReport_list.Item(ReportIndex).Substring(1, 4)) / 10))
            ReportIndex += 1
            If ReportIndex >= splReport_list.Count Then Exit Sub
            ' QFF uses the same divide-by-10 rule, e.g. "40125" gives 12.5.
            Me._4PPPP.AutoFill(IIf(splReport_list.Item(ReportIndex).Substring(1, 4).Replace("/", "") = "", "", Val(splReport_list.Item(ReportIndex).Substring(1, 4)) / 10))
            ReportIndex += 1
            If ReportIndex >= splReport_list.Count Then Exit Sub
            ' a is passed raw and ppp divided by 10, e.g. "52049" gives "2" and 4.9.
            Me._5appp.AutoFill(splReport_list.Item(ReportIndex).Substring(1, 1), _
                                IIf(splReport_list.Item(ReportIndex).Substring(2, 3).Replace("/", "") = "", "", Val(splReport_list.Item(ReportIndex).Substring(2, 3)) / 10))
            ReportIndex += 1
            If ReportIndex >= splReport_list.Count Then Exit Sub
            ' Group 6 is read only when iR is 1 and the hour is a multiple of 6. "66666" is the
            ' section marker and is excluded. A report without AAXX leaves Time at its previous
            ' value, which is 0 on a new instance.
            If (Me._iRixhVV._iR.Value = "1" AndAlso Me._time Mod 6 = 0) AndAlso splReport_list.Item(ReportIndex)(0) = "6" AndAlso splReport_list.Item(ReportIndex) <> "66666" Then
                ' RRR is the next three characters and tR the last, e.g. "60830" gives "083" and
                ' "0".
                Me._6RRRtR.AutoFill(splReport_list.Item(ReportIndex).Substring(1, 3), _
                                splReport_list.Item(ReportIndex).Substring(4, 1))
                ReportIndex += 1
                If ReportIndex >= splReport_list.Count Then Exit Sub
            End If


            ' With ix other than 1 or 4, the 7 group is not consumed, and the tests that follow
            ' see the same token.
            If splReport_list.Item(ReportIndex)(0) = "7" AndAlso splReport_list.Item(ReportIndex) <> "77777" Then

                ' ix here is the value just decoded from the report's own iRixhVV group.
                If Me._iRixhVV._ix.Value = "1" Then
                    '7wwW1W2
                    Me._7wwW1W2.AutoFill(splReport_list.Item(ReportIndex).Substring(1, 2), _
                                         splReport_list.Item(ReportIndex).Substring(3, 1), _
                                         splReport_list.Item(ReportIndex).Substring(4, 1))
                    ReportIndex += 1
                    If ReportIndex >= splReport_list.Count Then Exit Sub
                ElseIf Me._iRixhVV._ix.Value = "4" Then
                    '7wawaWa1Wa2
                    Me._7wawaWa1Wa2.AutoFill(splReport_list.Item(ReportIndex).Substring(1, 2), _
                                         splReport_list.Item(ReportIndex).Substring(3, 1), _
                                         splReport_list.Item(ReportIndex).Substring(4, 1))
                    ReportIndex += 1
                    If ReportIndex >= splReport_list.Count Then Exit Sub
                End If
            End If

            ' Any token starting with 8 here is taken as the cloud group and split into Nh, CL, CM
            ' and CH.
            If splReport_list.Item(ReportIndex)(0) = "8" Then
                '==========================c8NhCLCMCH
                Me._8NhCLCMCH.AutoFill(splReport_list.Item(ReportIndex).Substring(1, 1), _
                                    splReport_list.Item(ReportIndex).Substring(2, 1), _
                                    splReport_list.Item(ReportIndex).Substring(3, 1), _
                                    splReport_list.Item(ReportIndex).Substring(4, 1))
                ' After the cloud group the index points at the next token, which may be 9GGgg,
                ' 222, 333 or another section marker.
                ReportIndex += 1
                If ReportIndex >= splReport_list.Count Then Exit Sub
            End If

            ' E.g. "91499" gives GG "14" and gg "99".
            If splReport_list.Item(ReportIndex)(0) = "9" Then
                '==========================c9GGgg
                Me._9GGgg.AutoFill(splReport_list.Item(ReportIndex).Substring(1, 2), _
                                    splReport_list.Item(ReportIndex).Substring(3, 2))
                ReportIndex += 1
                If ReportIndex >= splReport_list.Count Then Exit Sub
            End If

            '==========================Section 2 (only for SHIP Observations)

            If splReport_list.Item(ReportIndex).Substring(0, 3) = "222" Then
                ' Ds and vs are the fourth and fifth characters of the 222 token. The Substring(0,
                ' 3) test above throws on a token shorter than 3 characters and ends decoding.
                Section_2.Ds_TrueDirectionOfResultantDisplacementOfTheShipDuringTheThreeHoursPrecedingTheTimeOfObservation = splReport_list.Item(ReportIndex)(3)
                ' Indexing character 4 throws on a 222 token shorter than five characters, which
                ' ends decoding through the Catch.
                Section_2.vs_ShipsAverageSpeedMadeGoodDuringTheThreeHoursPrecedingTheTimeOfObservation = splReport_list.Item(ReportIndex)(4)
                ReportIndex += 1
                If ReportIndex >= splReport_list.Count Then Exit Sub


                ' Subgroups are tested by first digit in the order 0, 1, 2, 3, 4, 5, 70, 8. A
                ' token out of that order is not read here and is left for the section tests that
                ' follow.
                If splReport_list.Item(ReportIndex)(0) = "0" Then
                    ' E.g. "01125" stores "1125".
                    Section_2.ssTwTwTw_SignAndTypeAndSeaSurfaceTemperature = splReport_list.Item(ReportIndex).Substring(1)
                    ReportIndex += 1
                    If ReportIndex >= splReport_list.Count Then Exit Sub
                End If

                ' Period and height are two characters each, e.g. "10803" gives "08" and "03".
                If splReport_list.Item(ReportIndex)(0) = "1" Then
                    Section_2.PwaPwa_PeriodOfWavesObtainedByInstrumentalMethodsInSeconds = splReport_list.Item(ReportIndex).Substring(1, 2)
                    Section_2.HwaHwa_HeightOfWavesObtainedByInstrumentalMethodsInUnitsOfHalfMetre = splReport_list.Item(ReportIndex).Substring(3, 2)
                    ReportIndex += 1
                    If ReportIndex >= splReport_list.Count Then Exit Sub
                End If
                If splReport_list.Item(ReportIndex)(0) = "2" Then
                    Section_2.PwPw_PeriodOfWindWavesInSeconds = splReport_list.Item(ReportIndex).Substring(1, 2)
                    Section_2.HwHw_HeightOfWindWavesInUnitsOfHalfMetre = splReport_list.Item(ReportIndex).Substring(3, 2)
                    ReportIndex += 1
                    If ReportIndex >= splReport_list.Count Then Exit Sub
                End If
                ' The exclusions of "333", "555" and "77777" stop section markers from being read
                ' as subgroups.
                If splReport_list.Item(ReportIndex)(0) = "3" AndAlso splReport_list.Item(ReportIndex) <> "333" Then
                    ' E.g. "32731" gives "27" and "31".
                    Section_2.dw1dw1_TrueDirectionInTensOfDegreesFromWhichSwellWavesAreComing = splReport_list.Item(ReportIndex).Substring(1, 2)
                    Section_2.dw2dw2_TrueDirectionInTensOfDegreesFromWhichSwellWavesAreComing = splReport_list.Item(ReportIndex).Substring(3, 2)
                    ReportIndex += 1
                    If ReportIndex >= splReport_list.Count Then Exit Sub
                End If
                If splReport_list.Item(ReportIndex)(0) = "4" Then
                    ' Swell system 1, e.g. "41004" gives "10" and "04".
                    Section_2.Pw1Pw1_PeriodOfSwellWavesInSeconds = splReport_list.Item(ReportIndex).Substring(1, 2)
                    Section_2.Hw1Hw1_HeightOfSwellWavesInUnitsOfHalfMetre = splReport_list.Item(ReportIndex).Substring(3, 2)
                    ReportIndex += 1
                    If ReportIndex >= splReport_list.Count Then Exit Sub
                End If

                If splReport_list.Item(ReportIndex)(0) = "5" AndAlso splReport_list.Item(ReportIndex) <> "555" Then
                    ' Swell system 2 uses the leading 5, and "555" is left for section 555.
                    Section_2.Pw2Pw2_PeriodOfSwellWavesInSeconds = splReport_list.Item(ReportIndex).Substring(1, 2)
                    Section_2.Hw2Hw2_HeightOfSwellWavesInUnitsOfHalfMetre = splReport_list.Item(ReportIndex).Substring(3, 2)
                    ReportIndex += 1
                    If ReportIndex >= splReport_list.Count Then Exit Sub
                End If
                ' A token starting with "70" gives the rest of the token as the three-digit
                ' height.
                If splReport_list.Item(ReportIndex).Substring(0, 2) = "70" Then
                    ' E.g. "70015" stores "015".
                    Section_2.HwaHwaHwa_HeightOfWavesObtainedByInstrumentalMethodsInUnitsOfTenthOfMetre = splReport_list.Item(ReportIndex).Substring(2)
                    ReportIndex += 1
                    If ReportIndex >= splReport_list.Count Then Exit Sub
                End If
                If splReport_list.Item(ReportIndex)(0) = "8" Then
                    ' Everything after the leading 8 is stored.
                    Section_2.swTbTbTb_SignAndTypeAndWetBulbTemperatureInTenthsOfDegreesCelsius = splReport_list.Item(ReportIndex).Substring(1)
                    ReportIndex += 1
                    If ReportIndex >= splReport_list.Count Then Exit Sub
                End If

            End If

            '===============================================================
            If splReport_list.Item(ReportIndex) = "333" Then
                ' Section 333 is read in the same hour-dependent order GenerateReport writes it:
                ' group 2 at 03, groups 3, 4, 5 and 7 at 06, group 1 at 15, sunshine and radiation
                ' at 18, then cloud layers at any hour.
                ReportIndex += 1
                If ReportIndex >= splReport_list.Count Then Exit Sub
                '---------------------------c2snTnTnTn
                If Me._time = ISYNOP_IR.Times._03 AndAlso splReport_list.Item(ReportIndex)(0) = "2" Then
                    ' As in section 1, all-slash digits pass "" instead of 0.
                    Me._2snTnTnTn.AutoFill(splReport_list.Item(ReportIndex).Substring(1, 1), _
                                        IIf(splReport_list.Item(ReportIndex).Substring(2, 3).Replace("/", "") = "", "", Val(splReport_list.Item(ReportIndex).Substring(2, 3)) / 10))
                    ReportIndex += 1
                    If ReportIndex >= splReport_list.Count Then Exit Sub
                End If

                ' E, sn and TgTg are one, one and two characters, e.g. "31005" gives "1", "0" and
                ' "05".
                If Me._time = ISYNOP_IR.Times._06 AndAlso splReport_list.Item(ReportIndex)(0) = "3" Then

                    Me._3ESnTgTg.AutoFill(splReport_list.Item(ReportIndex).Substring(1, 1), _
                                          splReport_list.Item(ReportIndex).Substring(2, 1), _
                                         splReport_list.Item(ReportIndex).Substring(3, 2))
                    ReportIndex += 1
                    If ReportIndex >= splReport_list.Count Then Exit Sub
                    ' Group 4 is read only when group 3 carried no E, matching the encoder.
                    If Me._3ESnTgTg._E.Value.Replace("/", "") = "" AndAlso splReport_list.Item(ReportIndex)(0) = "4" Then
                        ' E' is one character and sss three, e.g. "41012" gives "1" and "012".
                        Me._4E_prime_sss.AutoFill(splReport_list.Item(ReportIndex).Substring(1, 1), _
                                              splReport_list.Item(ReportIndex).Substring(2, 3))
                        ReportIndex += 1
                        If ReportIndex >= splReport_list.Count Then Exit Sub
                    End If

                    If splReport_list.Item(ReportIndex)(0) = "5" AndAlso splReport_list.Item(ReportIndex) <> "555" Then
                        ' EEE is three characters and iE one, e.g. "50123" gives "012" and "3".
                        Me._5EEEiE.AutoFill(splReport_list.Item(ReportIndex).Substring(1, 3), _
                                             splReport_list.Item(ReportIndex).Substring(4, 1))
                        ReportIndex += 1
                        If ReportIndex >= splReport_list.Count Then Exit Sub
                    End If

                    ' R24 is the four characters after the 7, e.g. "70045" gives "0045". "77777"
                    ' is excluded because it is the soil moisture marker.
                    If splReport_list.Item(ReportIndex)(0) = "7" AndAlso splReport_list.Item(ReportIndex) <> "77777" Then
                        Me._7R24R24R24R24.AutoFill(splReport_list.Item(ReportIndex).Substring(1, 4))
                        ReportIndex += 1
                        If ReportIndex >= splReport_list.Count Then Exit Sub
                    End If


                End If
                ' Maximum temperature uses the sign and tenths rule of section 1.
                If Me._time = ISYNOP_IR.Times._15 AndAlso splReport_list.Item(ReportIndex)(0) = "1" Then
                    Me._1snTxTxTx.AutoFill(splReport_list.Item(ReportIndex).Substring(1, 1), _
                                        IIf(splReport_list.Item(ReportIndex).Substring(2, 3).Replace("/", "") = "", "", Val(splReport_list.Item(ReportIndex).Substring(2, 3)) / 10))
                    ReportIndex += 1
                    If ReportIndex >= splReport_list.Count Then Exit Sub
                End If



                If Me._time = ISYNOP_IR.Times._18 Then

                    ' "55" followed by three digits is sunshine. "555" itself is the section
                    ' marker.
                    If splReport_list.Item(ReportIndex).Substring(0, 2) = "55" AndAlso splReport_list.Item(ReportIndex) <> "555" Then
                        ' SSS is the three characters after "55", e.g. "55123" gives "123".
                        Me._55SSS.AutoFill(splReport_list.Item(ReportIndex).Substring(2, 3))
                        ReportIndex += 1
                        If ReportIndex >= splReport_list.Count Then Exit Sub
                    End If
                    If splReport_list.Item(ReportIndex)(0) = "0" Then
                        ' Radiation groups are passed with slashes removed. An all-slash group
                        ' becomes "", which SetParameter records but does not apply.
                        Me.SetParameter(SynopParameters.PositiveNetRadiation, splReport_list.Item(ReportIndex).Substring(1).Replace("/", ""))
                        ReportIndex += 1
                        If ReportIndex >= splReport_list.Count Then Exit Sub

                    End If
                    ' Negative net radiation comes from a token starting with 1, passed with its
                    ' slashes removed.
                    If splReport_list.Item(ReportIndex)(0) = "1" Then
                        Me.SetParameter(SynopParameters.NegativeNetRadiation, splReport_list.Item(ReportIndex).Substring(1).Replace("/", ""))
                        ReportIndex += 1
                        If ReportIndex >= splReport_list.Count Then Exit Sub

                    End If
                    ' The leading digit is compared with the J5 value already stored in the group.
                    ' AutoFill then sets J5 to "2".
                    If splReport_list.Item(ReportIndex)(0) = Me._J5F24F24F24F24._J5.Value Then
                        ' The rest of the token is passed as a number, e.g. with J5 "2" the token
                        ' "21234" gives 1234.
                        Me._J5F24F24F24F24.AutoFill("2", IIf(splReport_list.Item(ReportIndex).Substring(1).Replace("/", "") = "", "", Val(splReport_list.Item(ReportIndex).Substring(1))))
                        ReportIndex += 1
                        If ReportIndex >= splReport_list.Count Then Exit Sub

                    End If
                    If splReport_list.Item(ReportIndex)(0) = "3" Then
                        ' Diffuse radiation follows the J5 group, with leading digit 3.
                        Me.SetParameter(SynopParameters.DiffusedSolarRadiation, splReport_list.Item(ReportIndex).Substring(1).Replace("/", ""))
                        ReportIndex += 1
                        If ReportIndex >= splReport_list.Count Then Exit Sub

                    End If

                    If splReport_list.Item(ReportIndex)(0) = "4" Then
                        ' A leading 4 gives downward long-wave radiation.
                        Me.SetParameter(SynopParameters.DownwardLongwaveRadiation, splReport_list.Item(ReportIndex).Substring(1).Replace("/", ""))
                        ReportIndex += 1
                        If ReportIndex >= splReport_list.Count Then Exit Sub

                    End If

                    If splReport_list.Item(ReportIndex)(0) = "5" AndAlso _
                        splReport_list.Item(ReportIndex) <> "555" Then
                        ' A leading 5 other than the "555" marker gives upward long-wave
                        ' radiation.
                        Me.SetParameter(SynopParameters.UpwardLongwaveRadiation, splReport_list.Item(ReportIndex).Substring(1).Replace("/", ""))
                        ReportIndex += 1
                        If ReportIndex >= splReport_list.Count Then Exit Sub

                    End If

                    If splReport_list.Item(ReportIndex)(0) = "6" AndAlso _
                        splReport_list.Item(ReportIndex) <> "66666" Then
                        ' A leading 6 other than "66666" gives short-wave radiation.
                        Me.SetParameter(SynopParameters.ShortwaveRadiation, splReport_list.Item(ReportIndex).Substring(1).Replace("/", ""))
                        ReportIndex += 1
                        If ReportIndex >= splReport_list.Count Then Exit Sub

                    End If
                    ' 55507 and 55508 are markers. The value is the 5-group right after each one.
                    If splReport_list.Item(ReportIndex) = "55507" Then
                        ' The marker itself is consumed. If the next token does not start with 5,
                        ' nothing is set and that token is left for the tests that follow.
                        ReportIndex += 1
                        If ReportIndex >= splReport_list.Count Then Exit Sub
                        If splReport_list.Item(ReportIndex)(0) = "5" AndAlso _
                               splReport_list.Item(ReportIndex) <> "555" Then
                            Me.SetParameter(SynopParameters.NetShortwaveRadiation, splReport_list.Item(ReportIndex).Substring(1).Replace("/", ""))
                            ReportIndex += 1
                            If ReportIndex >= splReport_list.Count Then Exit Sub

                        End If
                    End If

                    If splReport_list.Item(ReportIndex) = "55508" Then
                        ReportIndex += 1
                        If ReportIndex >= splReport_list.Count Then Exit Sub

                        If splReport_list.Item(ReportIndex)(0) = "5" AndAlso _
                                splReport_list.Item(ReportIndex) <> "555" Then
                            ' The 5-group after 55508 gives direct solar radiation.
                            Me.SetParameter(SynopParameters.DirectSolarRadiation, splReport_list.Item(ReportIndex).Substring(1).Replace("/", ""))
                            ReportIndex += 1
                            If ReportIndex >= splReport_list.Count Then Exit Sub

                        End If
                    End If
                End If


                ' Reads up to four 8NsChshs layers, each only if the layer before it was present.
                If splReport_list.Item(ReportIndex)(0) = "8" Then

                    '8NsChshs (1)
                    '----------------------------
                    Me._8NsChshs_1.AutoFill(splReport_list.Item(ReportIndex).Substring(1, 1), _
                                            splReport_list.Item(ReportIndex).Substring(2, 1), _
                                            splReport_list.Item(ReportIndex).Substring(3, 2))
                    ' Ns, C and hshs are one, one and two characters, e.g. "82520" gives "2", "5"
                    ' and "20".
                    ReportIndex += 1
                    If ReportIndex >= splReport_list.Count Then Exit Sub

                    ' The second layer is read only right after the first, and a token not
                    ' starting with 8 ends the chain.
                    If splReport_list.Item(ReportIndex)(0) = "8" Then
                        '8NsChshs (2)
                        '----------------------------
                        Me._8NsChshs_2.AutoFill(splReport_list.Item(ReportIndex).Substring(1, 1), _
                                                splReport_list.Item(ReportIndex).Substring(2, 1), _
                                                splReport_list.Item(ReportIndex).Substring(3, 2))
                        ReportIndex += 1
                        If ReportIndex >= splReport_list.Count Then Exit Sub
                        If splReport_list.Item(ReportIndex)(0) = "8" Then
                            '8NsChshs (3)
                            '----------------------------

                            Me._8NsChshs_3.AutoFill(splReport_list.Item(ReportIndex).Substring(1, 1), _
                                                    splReport_list.Item(ReportIndex).Substring(2, 1), _
                                                    splReport_list.Item(ReportIndex).Substring(3, 2))
                            ReportIndex += 1
                            If ReportIndex >= splReport_list.Count Then Exit Sub

                            If splReport_list.Item(ReportIndex)(0) = "8" Then
                                '8NsChshs (4)
                                '----------------------------
                                Me._8NsChshs_4.AutoFill(splReport_list.Item(ReportIndex).Substring(1, 1), _
                                                        splReport_list.Item(ReportIndex).Substring(2, 1), _
                                                        splReport_list.Item(ReportIndex).Substring(3, 2))
                                ReportIndex += 1
                                If ReportIndex >= splReport_list.Count Then Exit Sub

                            End If
                        End If
                    End If
                End If

            End If

            ' Checked whether or not section 333 was present, and only the exact token "555"
            ' matches.
            If splReport_list.Item(ReportIndex) = "555" Then
                ReportIndex += 1
                If ReportIndex >= splReport_list.Count Then Exit Sub
                '==========================c9snTwTwTw
                If splReport_list.Item(ReportIndex)(0) = "1" Then
                    ' The sign character and the three digits are passed raw, not divided by 10 as
                    ' in section 1.
                    Me._9snTwTwTw.AutoFill(splReport_list.Item(ReportIndex).Substring(1, 1), _
                                        splReport_list.Item(ReportIndex).Substring(2, 3))
                    ' The tests below run on the next token.
                    ReportIndex += 1
                    If ReportIndex >= splReport_list.Count Then Exit Sub
                End If

                ' E.g. "29087" gives "087". "29///" gives "", which SetParameter records and then
                ' drops.
                If splReport_list.Item(ReportIndex).Substring(0, 2) = "29" Then
                    '===========================_relativeHumidity
                    Me.SetParameter(SynopParameters.RelativeHumidity, splReport_list.Item(ReportIndex).Substring(2, 3).Replace("/", ""))
                    ReportIndex += 1
                    If ReportIndex >= splReport_list.Count Then Exit Sub
                End If

                If Me._time = ISYNOP_IR.Times._21 Then
                    If splReport_list.Item(ReportIndex)(0) = "3" Then
                        ' The direction tens get a "0" appended, e.g. "32718" gives 270 and 18. A
                        ' missing "3////" reaches SetParameter as "" for both, which is not
                        ' applied.
                        Me.SetParameter(SynopParameters.WindDirectionMax24h, IIf(splReport_list.Item(ReportIndex).Substring(1, 2).Replace("/", "") = "", "", splReport_list.Item(ReportIndex).Substring(1, 2) & "0"))
                        ' The speed's slashes are removed, so "3//18" gives only a speed of 18.
                        Me.SetParameter(SynopParameters.WindSpeedMax24h, splReport_list.Item(ReportIndex).Substring(3, 2).Replace("/", ""))
                        ReportIndex += 1
                        If ReportIndex >= splReport_list.Count Then Exit Sub

                    End If
                    If splReport_list.Item(ReportIndex)(0) = "4" Then
                        ' Gust direction and speed follow the same rules as the maximum wind.
                        Me.SetParameter(SynopParameters.WindDirectionGust24h, IIf(splReport_list.Item(ReportIndex).Substring(1, 2).Replace("/", "") = "", "", splReport_list.Item(ReportIndex).Substring(1, 2) & "0"))
                        Me.SetParameter(SynopParameters.WindSpeedGust24h, splReport_list.Item(ReportIndex).Substring(3, 2).Replace("/", ""))
                        ReportIndex += 1
                        If ReportIndex >= splReport_list.Count Then Exit Sub

                    End If

                End If

            End If

            ' Soil temperature depths are tested in the order 0, 1, 2, 3, 5, 9, so a missing depth
            ' only fails its own first-digit test.
            If splReport_list.Item(ReportIndex) = "66666" Then
                ReportIndex += 1
                If ReportIndex >= splReport_list.Count Then Exit Sub

                If splReport_list.Item(ReportIndex)(0) = "0" Then
                    If splReport_list.Item(ReportIndex).Substring(1).Replace("/", "") <> "" Then
                        ' Sign digit 1 means below zero, and the three digits are tenths, e.g.
                        ' "11023" gives -2.3 at 10 cm. All-slash groups are skipped.
                        Me.SetParameter(SynopParameters.SoilTemperature5cm, IIf(splReport_list.Item(ReportIndex).Substring(1, 1) = "1", -1, 1) * Val(splReport_list.Item(ReportIndex).Substring(2, 3)) / 10)
                    End If
                    ' The index advances even for an all-slash group, so a "0////" placeholder is
                    ' consumed.
                    ReportIndex += 1
                    If ReportIndex >= splReport_list.Count Then Exit Sub

                End If
                If splReport_list.Item(ReportIndex)(0) = "1" Then
                    If splReport_list.Item(ReportIndex).Substring(1).Replace("/", "") <> "" Then
                        ' 10 cm comes from a token starting with 1, e.g. "11023" gives -2.3.
                        Me.SetParameter(SynopParameters.SoilTemperature10cm, IIf(splReport_list.Item(ReportIndex).Substring(1, 1) = "1", -1, 1) * Val(splReport_list.Item(ReportIndex).Substring(2, 3)) / 10)
                    End If
                    ReportIndex += 1
                    If ReportIndex >= splReport_list.Count Then Exit Sub

                End If
                If splReport_list.Item(ReportIndex)(0) = "2" Then
                    If splReport_list.Item(ReportIndex).Substring(1).Replace("/", "") <> "" Then
                        Me.SetParameter(SynopParameters.SoilTemperature20cm, IIf(splReport_list.Item(ReportIndex).Substring(1, 1) = "1", -1, 1) * Val(splReport_list.Item(ReportIndex).Substring(2, 3)) / 10)
                    End If
                    ReportIndex += 1
                    If ReportIndex >= splReport_list.Count Then Exit Sub

                End If
                If splReport_list.Item(ReportIndex)(0) = "3" Then
                    If splReport_list.Item(ReportIndex).Substring(1).Replace("/", "") <> "" Then
                        Me.SetParameter(SynopParameters.SoilTemperature30cm, IIf(splReport_list.Item(ReportIndex).Substring(1, 1) = "1", -1, 1) * Val(splReport_list.Item(ReportIndex).Substring(2, 3)) / 10)
                    End If
                    ReportIndex += 1
                    If ReportIndex >= splReport_list.Count Then Exit Sub

                End If

                If splReport_list.Item(ReportIndex)(0) = "5" Then
                    If splReport_list.Item(ReportIndex).Substring(1).Replace("/", "") <> "" Then
                        ' Digit 5 is 50 cm, e.g. "50080" gives 8.
                        Me.SetParameter(SynopParameters.SoilTemperature50cm, IIf(splReport_list.Item(ReportIndex).Substring(1, 1) = "1", -1, 1) * Val(splReport_list.Item(ReportIndex).Substring(2, 3)) / 10)
                    End If
                    ReportIndex += 1
                    If ReportIndex >= splReport_list.Count Then Exit Sub

                End If

                If splReport_list.Item(ReportIndex)(0) = "9" Then
                    If splReport_list.Item(ReportIndex).Substring(1).Replace("/", "") <> "" Then
                        ' Digit 9 is 100 cm, the last soil temperature depth read.
                        Me.SetParameter(SynopParameters.SoilTemperature100cm, IIf(splReport_list.Item(ReportIndex).Substring(1, 1) = "1", -1, 1) * Val(splReport_list.Item(ReportIndex).Substring(2, 3)) / 10)
                    End If
                    ReportIndex += 1
                    If ReportIndex >= splReport_list.Count Then Exit Sub

                End If
            End If


            If splReport_list.Item(ReportIndex) = "77777" Then
                ReportIndex += 1
                If ReportIndex >= splReport_list.Count Then Exit Sub

                ' A two-digit depth code is followed by the raw value, e.g. "20023" gives 023 for
                ' 20 cm.
                If splReport_list.Item(ReportIndex).Substring(0, 2) = "00" Then
                    If splReport_list.Item(ReportIndex).Substring(2).Replace("/", "") <> "" Then
                        ' The suffix is passed as a string, and SetParameter applies Val and
                        ' rounds it, e.g. "023" gives 23.
                        Me.SetParameter(SynopParameters.SoilMoisture5cm, splReport_list.Item(ReportIndex).Substring(2))
                    End If
                    ReportIndex += 1
                    If ReportIndex >= splReport_list.Count Then Exit Sub

                End If
                ' Tests go by the first two characters, so the depth codes must appear in this
                ' order to be read.
                If splReport_list.Item(ReportIndex).Substring(0, 2) = "10" Then
                    If splReport_list.Item(ReportIndex).Substring(2).Replace("/", "") <> "" Then
                        Me.SetParameter(SynopParameters.SoilMoisture10cm, splReport_list.Item(ReportIndex).Substring(2))
                    End If
                    ReportIndex += 1
                    If ReportIndex >= splReport_list.Count Then Exit Sub

                End If
                If splReport_list.Item(ReportIndex).Substring(0, 2) = "20" Then
                    If splReport_list.Item(ReportIndex).Substring(2).Replace("/", "") <> "" Then
                        Me.SetParameter(SynopParameters.SoilMoisture20cm, splReport_list.Item(ReportIndex).Substring(2))
                    End If
                    ReportIndex += 1
                    If ReportIndex >= splReport_list.Count Then Exit Sub

                End If
                If splReport_list.Item(ReportIndex).Substring(0, 2) = "30" Then
                    If splReport_list.Item(ReportIndex).Substring(2).Replace("/", "") <> "" Then
                        Me.SetParameter(SynopParameters.SoilMoisture30cm, splReport_list.Item(ReportIndex).Substring(2))
                    End If
                    ReportIndex += 1
                    If ReportIndex >= splReport_list.Count Then Exit Sub

                End If

                If splReport_list.Item(ReportIndex).Substring(0, 2) = "50" Then
                    If splReport_list.Item(ReportIndex).Substring(2).Replace("/", "") <> "" Then
                        Me.SetParameter(SynopParameters.SoilMoisture50cm, splReport_list.Item(ReportIndex).Substring(2))
                    End If
                    ReportIndex += 1
                    If ReportIndex >= splReport_list.Count Then Exit Sub

                End If

                ' A "70" token here is soil moisture at 70 cm; inside section 222 the same prefix
                ' is read as wave height.
                If splReport_list.Item(ReportIndex).Substring(0, 2) = "70" Then
                    If splReport_list.Item(ReportIndex).Substring(2).Replace("/", "") <> "" Then
                        Me.SetParameter(SynopParameters.SoilMoisture70cm, splReport_list.Item(ReportIndex).Substring(2))
                    End If
                    ReportIndex += 1
                    If ReportIndex >= splReport_list.Count Then Exit Sub

                End If

                ' 99 is 100 cm, the last depth read.
                If splReport_list.Item(ReportIndex).Substring(0, 2) = "99" Then
                    If splReport_list.Item(ReportIndex).Substring(2).Replace("/", "") <> "" Then
                        Me.SetParameter(SynopParameters.SoilMoisture100cm, splReport_list.Item(ReportIndex).Substring(2))
                    End If
                    ReportIndex += 1
                    If ReportIndex >= splReport_list.Count Then Exit Sub

                End If
            End If

        Catch ex As Exception
            ' A Substring or index past the end of a token lands here. Fields decoded before that
            ' point stay set, and the caller gets no error.
            Beep()
        End Try
    End Sub


    ''' <summary>
    ''' Returns the two-digit fresh snow code written after 90768 931. Branch order matters: 1097 to
    ''' 1099 are pre-coded values passed through as 97 to 99. They are tested first because they
    ''' would otherwise land in the above-400 branch.
    ''' </summary>
    Private Function _get_fresh_snow() As String


        If Me.Fresh_Snow = 1097 Then
            Return "97"
        ElseIf Me.Fresh_Snow = 1098 Then
            Return "98"
        ElseIf Me.Fresh_Snow = 1099 Then
            Return "99"
        ElseIf Me.Fresh_Snow < 0 Then
            ' Any other negative value gives 99.
            Return "99"
        ElseIf Me.Fresh_Snow = 0 Then
            ' Exactly 0 gives 00.
            Return "00"
        ElseIf Me.Fresh_Snow < 0.1F Then
            ' Above 0 but below 0.1 gives 97.
            Return "97"
        ElseIf CSng(MyMath.round((Me.Fresh_Snow), 1, CType(2, MidpointRounding))) = 0.1F Then
            ' From here values are compared after rounding to one decimal, e.g. 0.14 rounds to 0.1
            ' and gives 91. Values that round to 0.2 to 0.6 give 92 to 96.
            Return "91"
        ElseIf CSng(MyMath.round((Me.Fresh_Snow), 1, CType(2, MidpointRounding))) = 0.2F Then
            Return "92"
        ElseIf CSng(MyMath.round((Me.Fresh_Snow), 1, CType(2, MidpointRounding))) = 0.3F Then
            Return "93"
        ElseIf CSng(MyMath.round((Me.Fresh_Snow), 1, CType(2, MidpointRounding))) = 0.4F Then
            Return "94"
        ElseIf CSng(MyMath.round((Me.Fresh_Snow), 1, CType(2, MidpointRounding))) = 0.5F Then
            Return "95"
        ElseIf CSng(MyMath.round((Me.Fresh_Snow), 1, CType(2, MidpointRounding))) = 0.6F Then
            Return "96"
        ElseIf CSng(MyMath.round((Me.Fresh_Snow), 0, CType(2, MidpointRounding))) <= 55 Then
            Return Format(CInt(MyMath.round((Me.Fresh_Snow), 0, CType(2, MidpointRounding))), "00")
        ElseIf Me.Fresh_Snow <= 400 Then
            ' Up to 400 the value is taken in tens plus 50, e.g. 120 gives 12 + 50 = 62 and 400
            ' gives 90.
            Return Format(CInt(MyMath.round((Me.Fresh_Snow / 10), 0, CType(2, MidpointRounding))) + 50, "00")

        Else
            ' Values above 400, other than the pre-coded ones, give 98.
            Return "98"
        End If
    End Function
#End Region

#Region "ParameterSetting"
    ''' <summary>
    ''' This is the central setter. The raw value and its bounds replace any earlier entry for the
    ''' parameter and are recorded before any check, so QC_Check also sees rejected values. Values
    ''' outside the bounds, blank, NaN, or equal to -9999, -99999 or -999999 are then dropped
    ''' without changing any group.
    ''' </summary>
    Public Sub SetParameter(ByVal parameter As SynopParameters, ByVal value As Object, _
                            Optional ByVal minimum As Object = Nothing, _
                            Optional ByVal maximum As Object = Nothing)

        ' Removing first lets a repeat call for the same parameter replace the earlier value and
        ' bounds instead of throwing on Add.
        If Me._ranges.ContainsKey(parameter) Then Me._ranges.Remove(parameter)
        If Me._values.ContainsKey(parameter) Then Me._values.Remove(parameter)
        ' Bounds are stored even when Nothing, and QC_Check then skips that side.
        Me._ranges.Add(parameter, New KeyValuePair(Of Object, Object)(minimum, maximum))
        Me._values.Add(parameter, value)


        Try

            ' Bounds never reject wind speed. A speed of 99 or more is only logged, since the
            ' WindSpeed setter moves it into 00fff.
            If parameter = SynopParameters.WindSpeed Then
                ' value >= 99 is a late-bound comparison on Object. If it throws, the Catch logs
                ' the error and processing continues below.
                If value >= 99 Then
                    WriteLogStandardReports("SetParameter =WindSpeed_mps")

                End If
            Else
                If Not minimum Is Nothing Then
                    ' Val of a non-numeric string is 0, so such values are compared as 0. An
                    ' exception here is logged, and the value is then applied as if it were in
                    ' range.
                    If Val(value) < Val(minimum) Then Exit Sub
                End If
                If Not maximum Is Nothing Then
                    ' E.g. a value of 120 with maximum 100 exits here, leaving the field as it was
                    ' while _values keeps 120.
                    If Val(value) > Val(maximum) Then Exit Sub
                End If
            End If
        Catch ex As Exception
            ' The logged text includes the exception message. The value then goes through the
            ' blank and sentinel tests below.
            WriteLogStandardReports("SetParameter err" & ex.Message)
        End Try

        ' Nothing and blank stop here, after recording, so a slash-only decoded group leaves its
        ' field unchanged.
        If value Is Nothing OrElse CStr(value).Trim = "" Then Exit Sub
        ' These sentinels mark missing data throughout the class.
        If Val(value) = -9999 OrElse Val(value) = -99999 OrElse Val(value) = -999999 OrElse Single.IsNaN(Val(value)) OrElse Double.IsNaN(Val(value)) Then Exit Sub

        Select Case parameter
            ' Codes 101 and up fill a single field of a group and pass "" for the other fields.
            Case SynopParameters.WindSpeedUnit_iw
                ' iw is stored as a whole number, and GenerateReport writes it as the header's
                ' last digit.
                iw = Val(value)
            Case SynopParameters.PressureTendencyCharacteristic_a
                ' Only a carries a value; ppp is passed as "".
                Me._5appp.AutoFill(value, "")
            Case SynopParameters.PressureTendencyChange_ppp
                Me._5appp.AutoFill("", value)
            Case SynopParameters.GroundStatus_E
                Me._3ESnTgTg.AutoFill(value, "", "")
            Case SynopParameters.RainReport_iR
                Me._iRixhVV.AutoFill(value, "", "", "")
            Case SynopParameters.StationType_ix
                Me._iRixhVV.AutoFill("", value, "", "")
            Case SynopParameters.HeightOfBaseCloud_h
                Me._iRixhVV.AutoFill("", "", value, "")
            Case SynopParameters.CloudCoverage_N
                Me._Nddff.AutoFill(value, "", "")
            Case SynopParameters.EvaporationInstrument_iE
                ' iE is set on the field directly, and the Evaporation setter reuses it when it
                ' later fills the group.
                Me._5EEEiE._iE.Value = value
            Case SynopParameters.CloudsGroup8_Nh
                Me._8NhCLCMCH.AutoFill(value, "", "", "")

            Case SynopParameters.CloudsGroup8_CL
                Me._8NhCLCMCH.AutoFill("", value, "", "")
            Case SynopParameters.CloudsGroup8_CM
                Me._8NhCLCMCH.AutoFill("", "", value, "")
            Case SynopParameters.CloudsGroup8_CH
                Me._8NhCLCMCH.AutoFill("", "", "", value)
            Case SynopParameters.ExtendedCloudCoverage_1_Ns
                Me._8NsChshs_1.AutoFill(value, "", "")

            Case SynopParameters.Day
                ' Day and Time are rounded to whole numbers. Setting Time this way also resets iR.
                Day = MyMath.round(Val(value), 0, CType(2, MidpointRounding))
            Case SynopParameters.Time
                ' Goes through the Time property, so iR changes too.
                Time = MyMath.round(Val(value), 0, CType(2, MidpointRounding))
            Case SynopParameters.StationCode
                ' Stored as passed.
                StationCode = value
            Case SynopParameters.WindSpeed
                ' The property is an Integer, so the one-decimal result becomes a whole number
                ' when stored.
                WindSpeed = MyMath.round(Val(value), 1, CType(2, MidpointRounding))
            Case SynopParameters.WindDirection
                ' Also an Integer property; dd is then derived from the stored whole degrees.
                WindDirection = MyMath.round(Val(value), 1, CType(2, MidpointRounding))
            Case SynopParameters.AirTemperature
                AirTemperature = MyMath.round(Val(value), 1, CType(2, MidpointRounding))
            Case SynopParameters.AirPressure
                AirPressure = MyMath.round(Val(value), 1, CType(2, MidpointRounding))

            Case SynopParameters.TotalRadiation
                ' Another Integer property, and the J5 group receives the whole value.
                TotalRadiation = MyMath.round(Val(value), 1, CType(2, MidpointRounding))
            Case SynopParameters.Precipitation_6h
                ' "TR" in any letter case becomes a fixed value: 990 for 6 h and 999.9 for 24 h.
                If value.ToString.ToUpper = "TR" Then
                    ' 990 is stored through the property, so group 6 receives it with tR 1.
                    Precipitation_6 = 990
                Else
                    Precipitation_6 = MyMath.round(Val(value), 1, CType(2, MidpointRounding))
                End If
            Case SynopParameters.Precipitation_24h
                If value.ToString.ToUpper = "TR" Then
                    ' 999.9 reaches group 7R24R24R24R24 through the property.
                    Precipitation_24 = 999.9
                Else
                    Precipitation_24 = MyMath.round(Val(value), 1, CType(2, MidpointRounding))
                End If
            ' Surface temperature is the only temperature stored without rounding.
            Case SynopParameters.SurfaceTemperature : SurfaceTemperature = Val(value)
            Case SynopParameters.DewPoint
                DewPoint = MyMath.round(Val(value), 1, CType(2, MidpointRounding))
            Case SynopParameters.WetTemperature
                WetTemperature = MyMath.round(Val(value), 1, CType(2, MidpointRounding))
            Case SynopParameters.QFF
                QFF = MyMath.round(Val(value), 1, CType(2, MidpointRounding))
            Case SynopParameters.Evaporation
                Evaporation = MyMath.round(Val(value), 1, CType(2, MidpointRounding))
            Case SynopParameters.MinTemperature
                MinTemperature = MyMath.round(Val(value), 1, CType(2, MidpointRounding))
            Case SynopParameters.MaxTemperature
                MaxTemperature = MyMath.round(Val(value), 1, CType(2, MidpointRounding))
            Case SynopParameters.AirPressure_1h
                AirPressure_1h = MyMath.round(Val(value), 1, CType(2, MidpointRounding))
            Case SynopParameters.AirPressure_2h
                AirPressure_2h = MyMath.round(Val(value), 1, CType(2, MidpointRounding))
            Case SynopParameters.AirPressure_3h
                AirPressure_3h = MyMath.round(Val(value), 1, CType(2, MidpointRounding))
            Case SynopParameters.RelativeHumidity
                ' Writes the field directly, the same thing the RelativeHumidity setter does.
                _relativeHumidity = MyMath.round(Val(value), 1, CType(2, MidpointRounding))
            Case SynopParameters.HorizontalVisibility
                ' Fills only VV of the iRixhVV group.
                Me._iRixhVV.AutoFill("", "", "", value)
            ' Present and past weather go into both the ww group and the wawa group. ix decides
            ' which one is written.
            Case SynopParameters.PresentWeather
                ' Both groups get the same present weather code.
                Me._7wwW1W2.AutoFill(value, "", "")
                Me._7wawaWa1Wa2.AutoFill(value, "", "")
            Case SynopParameters.PastWeather1
                Me._7wwW1W2.AutoFill("", value, "")
                Me._7wawaWa1Wa2.AutoFill("", value, "")

            Case SynopParameters.PastWeather2
                Me._7wwW1W2.AutoFill("", "", value)
                Me._7wawaWa1Wa2.AutoFill("", "", value)
            Case SynopParameters.GroundStatus_E_prime
                ' E' and sss are filled separately, by GroundStatus_E_prime and SnowHeight.
                Me._4E_prime_sss.AutoFill(value, "")
            Case SynopParameters.SnowHeight
                Me._4E_prime_sss.AutoFill("", value)

            Case SynopParameters.TotalSunshine
                ' The whole value is passed to the sunshine group.
                Me._55SSS.AutoFill(value)
            ' Vertical visibility sets Ns of layer 1 to 9 and codes hshs in bands. Up to 1799: v \
            ' 30, capped at 50. Up to 10499: v \ 300 + 50, capped at 80. Up to 21000: v \ 1500 +
            ' 74, capped at 88. Above that: 89. E.g. 600 gives 20, 3000 gives 60 and 15000 gives
            ' 84. A negative value sets Ns but leaves hshs unchanged.
            Case SynopParameters.VerticalVisibility
                Me._8NsChshs_1._Ns.Value = 9
                Dim v As Double
                v = Val(value)
                If v >= 0 AndAlso v <= 1799 Then
                    ' E.g. 600 \ 30 = 20, and 1799 \ 30 = 59, which the cap lowers to 50.
                    Me._8NsChshs_1._hshs.Value = Math.Min(50, (Val(value) \ 30))
                ElseIf v >= 1800 AndAlso v <= 10499 Then
                    ' E.g. 3000 \ 300 + 50 = 60, and 10499 gives 34 + 50 = 84, which the cap
                    ' lowers to 80.
                    Me._8NsChshs_1._hshs.Value = Math.Min(80, ((Val(value) \ 300) + 50))
                ElseIf v >= 10500 AndAlso v <= 21000 Then
                    ' E.g. 21000 \ 1500 + 74 = 88.
                    Me._8NsChshs_1._hshs.Value = Math.Min(88, ((Val(value) \ 1500) + 74))
                ElseIf v > 21000 Then
                    ' Anything above 21000 gives 89.
                    Me._8NsChshs_1._hshs.Value = 89
                End If

            Case SynopParameters.PositiveNetRadiation
                ' Radiation values are rounded to one decimal before being stored in the public
                ' fields.
                Me.Positive_Net_Radiation = MyMath.round(Val(value), 1, CType(2, MidpointRounding))
            Case SynopParameters.NegativeNetRadiation
                Me.Negative_Net_Radiation = MyMath.round(Val(value), 1, CType(2, MidpointRounding))
            Case SynopParameters.GlobalSolarRadiation
                Me.Global_Solar_Radiation = MyMath.round(Val(value), 1, CType(2, MidpointRounding))
            Case SynopParameters.DiffusedSolarRadiation
                Me.Diffused_Solar_Radiation = MyMath.round(Val(value), 1, CType(2, MidpointRounding))
            Case SynopParameters.DownwardLongwaveRadiation
                Me.Downward_Longwave_Radiation = MyMath.round(Val(value), 1, CType(2, MidpointRounding))
            Case SynopParameters.UpwardLongwaveRadiation
                Me.Upward_Longwave_Radiation = MyMath.round(Val(value), 1, CType(2, MidpointRounding))
            Case SynopParameters.ShortwaveRadiation
                Me.Shortwave_Radiation = MyMath.round(Val(value), 1, CType(2, MidpointRounding))
            Case SynopParameters.NetShortwaveRadiation
                Me.Net_Shortwave_Radiation = MyMath.round(Val(value), 1, CType(2, MidpointRounding))
            Case SynopParameters.DirectSolarRadiation
                Me.Direct_Solar_Radiation = MyMath.round(Val(value), 1, CType(2, MidpointRounding))
            Case SynopParameters.WindDirectionMax24h
                ' 24 h wind values are stored as decimals. They are divided and capped only when
                ' GenerateReport writes them.
                Me.Wind_Direction_Max_24h = MyMath.round(Val(value), 1, CType(2, MidpointRounding))
            Case SynopParameters.WindSpeedMax24h
                Me.Wind_Speed_Max_24h = MyMath.round(Val(value), 1, CType(2, MidpointRounding))
            Case SynopParameters.WindDirectionGust24h
                Me.Wind_Direction_Gust_24h = MyMath.round(Val(value), 1, CType(2, MidpointRounding))
            Case SynopParameters.WindSpeedGust24h
                Me.Wind_Speed_Gust_24h = MyMath.round(Val(value), 1, CType(2, MidpointRounding))
            Case SynopParameters.SoilTemperature5cm
                ' Soil values are rounded to one decimal here, and GenerateReport rounds them
                ' again when writing.
                Me.Soil_Temp_5cm = MyMath.round(Val(value), 1, CType(2, MidpointRounding))
            Case SynopParameters.SoilTemperature10cm
                Me.Soil_Temp_10cm = MyMath.round(Val(value), 1, CType(2, MidpointRounding))
            Case SynopParameters.SoilTemperature20cm
                Me.Soil_Temp_20cm = MyMath.round(Val(value), 1, CType(2, MidpointRounding))
            Case SynopParameters.SoilTemperature30cm
                Me.Soil_Temp_30cm = MyMath.round(Val(value), 1, CType(2, MidpointRounding))
            Case SynopParameters.SoilTemperature50cm
                Me.Soil_Temp_50cm = MyMath.round(Val(value), 1, CType(2, MidpointRounding))
            Case SynopParameters.SoilTemperature100cm
                Me.Soil_Temp_100cm = MyMath.round(Val(value), 1, CType(2, MidpointRounding))

            Case SynopParameters.SoilMoisture5cm
                Me.Soil_Moisture_5cm = MyMath.round(Val(value), 1, CType(2, MidpointRounding))
            Case SynopParameters.SoilMoisture10cm
                Me.Soil_Moisture_10cm = MyMath.round(Val(value), 1, CType(2, MidpointRounding))
            Case SynopParameters.SoilMoisture20cm
                Me.Soil_Moisture_20cm = MyMath.round(Val(value), 1, CType(2, MidpointRounding))
            Case SynopParameters.SoilMoisture30cm
                Me.Soil_Moisture_30cm = MyMath.round(Val(value), 1, CType(2, MidpointRounding))
            Case SynopParameters.SoilMoisture50cm
                Me.Soil_Moisture_50cm = MyMath.round(Val(value), 1, CType(2, MidpointRounding))
            Case SynopParameters.SoilMoisture70cm
                Me.Soil_Moisture_70cm = MyMath.round(Val(value), 1, CType(2, MidpointRounding))
            Case SynopParameters.SoilMoisture100cm
                Me.Soil_Moisture_100cm = MyMath.round(Val(value), 1, CType(2, MidpointRounding))
            Case SynopParameters.Fresh_Snow
                ' Stored without rounding, because _get_fresh_snow does its own rounding.
                Me.Fresh_Snow = Val(value)

            ' Ds and vs have no assignment, so only their _values entries change.
            Case SynopParameters.Ds_TrueDirectionOfResultantDisplacementOfTheShipDuringTheThreeHoursPrecedingTheTimeOfObservation
            Case SynopParameters.vs_ShipsAverageSpeedMadeGoodDuringTheThreeHoursPrecedingTheTimeOfObservation

            Case SynopParameters.ssTwTwTw_SignAndTypeAndSeaSurfaceTemperature
                ' Section 222 strings are stored as passed, and GenerateReport's length checks
                ' decide whether each is written.
                Me.Section_2.ssTwTwTw_SignAndTypeAndSeaSurfaceTemperature = value

            Case SynopParameters.PwaPwa_PeriodOfWavesObtainedByInstrumentalMethodsInSeconds
                Me.Section_2.PwaPwa_PeriodOfWavesObtainedByInstrumentalMethodsInSeconds = value
            Case SynopParameters.HwaHwa_HeightOfWavesObtainedByInstrumentalMethodsInUnitsOfHalfMetre
                Me.Section_2.HwaHwa_HeightOfWavesObtainedByInstrumentalMethodsInUnitsOfHalfMetre = value

            Case SynopParameters.PwPw_PeriodOfWindWavesInSeconds
                Me.Section_2.PwPw_PeriodOfWindWavesInSeconds = value
            Case SynopParameters.HwHw_HeightOfWindWavesInUnitsOfHalfMetre
                Me.Section_2.HwHw_HeightOfWindWavesInUnitsOfHalfMetre = value

            Case SynopParameters.dw1dw1_TrueDirectionInTensOfDegreesFromWhichSwellWavesAreComing
                Me.Section_2.dw1dw1_TrueDirectionInTensOfDegreesFromWhichSwellWavesAreComing = value
            Case SynopParameters.dw2dw2_TrueDirectionInTensOfDegreesFromWhichSwellWavesAreComing
                Me.Section_2.dw2dw2_TrueDirectionInTensOfDegreesFromWhichSwellWavesAreComing = value
            Case SynopParameters.Pw1Pw1_PeriodOfSwellWavesInSeconds
                Me.Section_2.Pw1Pw1_PeriodOfSwellWavesInSeconds = value
            Case SynopParameters.Hw1Hw1_HeightOfSwellWavesInUnitsOfHalfMetre
                Me.Section_2.Hw1Hw1_HeightOfSwellWavesInUnitsOfHalfMetre = value
            Case SynopParameters.Pw2Pw2_PeriodOfSwellWavesInSeconds
                Me.Section_2.Pw2Pw2_PeriodOfSwellWavesInSeconds = value
            Case SynopParameters.Hw2Hw2_HeightOfSwellWavesInUnitsOfHalfMetre
                Me.Section_2.Hw2Hw2_HeightOfSwellWavesInUnitsOfHalfMetre = value
            Case SynopParameters.HwaHwaHwa_HeightOfWavesObtainedByInstrumentalMethodsInUnitsOfTenthOfMetre
                Me.Section_2.HwaHwaHwa_HeightOfWavesObtainedByInstrumentalMethodsInUnitsOfTenthOfMetre = value
            Case SynopParameters.swTbTbTb_SignAndTypeAndWetBulbTemperatureInTenthsOfDegreesCelsius
                Me.Section_2.swTbTbTb_SignAndTypeAndWetBulbTemperatureInTenthsOfDegreesCelsius = value

        End Select
    End Sub

#End Region

    Public Property WindSpeed() As Integer Implements ISYNOP_IR.WindSpeed
        Get
            Return Me._windSpeed
        End Get
        Set(ByVal value As Integer)

            ' Speeds up to 99 go into ff. Larger speeds set ff to 99 and put the full value in
            ' fff, e.g. 120 gives ff 99 and fff 120.
            Me._windSpeed = value
            ' A speed of exactly 99 takes this branch, so ff becomes 99 while fff keeps its
            ' earlier text. GenerateReport then writes 00fff, using "099" if fff holds only
            ' slashes.
            If Me._windSpeed <= 99 Then
                Me._Nddff._ff.Value = Me._windSpeed
            Else
                Me._Nddff._ff.Value = 99
                ' fff keeps the full speed. ff 99 makes GenerateReport write the 00fff group and
                ' makes the decoder read it.
                Me._00fff._fff.Value = Me._windSpeed
            End If
            ' A non-zero speed with a direction that rounds to 0 tens makes the direction 360. An
            ' unset direction of -99999 rounds to -10000, so it is not changed.
            If Me._windSpeed > 0 AndAlso MyMath.round(Me.WindDirection / 10, 0, CType(2, MidpointRounding)) = 0 Then
                ' Goes through the WindDirection setter, which derives dd from 360 again.
                Me.WindDirection = 360
            End If
        End Set
    End Property

    Public Property WindDirection() As Integer Implements ISYNOP_IR.WindDirection
        Get
            Return Me._windDirection
        End Get
        Set(ByVal value As Integer)
            Me._windDirection = value
            ' dd is the direction in tens, e.g. 274 gives 27. Both setters check the other field,
            ' so either order gives 36 for a non-zero speed with a direction rounding to 0 tens.
            Me._Nddff._dd.Value = MyMath.round(Me._windDirection / 10, 0, CType(2, MidpointRounding))
            If Me._windSpeed > 0 AndAlso MyMath.round(Me._windDirection / 10, 0, CType(2, MidpointRounding)) = 0 Then
                Me._Nddff._dd.Value = 36
            End If
        End Set
    End Property

    Public Property AirTemperature() As Single Implements ISYNOP_IR.AirTemperature
        Get
            Return Me._airTemperature
        End Get
        Set(ByVal value As Single)
            Me._airTemperature = value
            ' The sign argument is empty; only the temperature value is passed.
            Me._1snTTT.AutoFill("", Me._airTemperature)
        End Set
    End Property
    Public Property AirPressure() As Single Implements ISYNOP_IR.AirPressure
        Get
            Return Me._airPressure
        End Get
        Set(ByVal value As Single)
            Me._airPressure = value
            ' Also recomputes 5appp, as the other pressure setters do.
            Me._3P0P0P0P0.AutoFill(Me._airPressure)
            ' Runs after group 3 is filled, so 5appp uses the new current pressure.
            _set5appp()
        End Set
    End Property

    Public Property TotalRadiation() As Integer Implements ISYNOP_IR.TotalRadiation
        Get
            Return Me._totalRadiation
        End Get
        Set(ByVal value As Integer)
            Me._totalRadiation = value
            ' J5 is passed as "2", the digit the decoder compares a token's first character
            ' against.
            Me._J5F24F24F24F24.AutoFill("2", Me._totalRadiation)
        End Set
    End Property

    Public Property Precipitation_6() As Single Implements ISYNOP_IR.Precipitation_6
        Get
            Return Me._precipitation_6
        End Get
        Set(ByVal value As Single)
            Me._precipitation_6 = value
            ' The tR argument is 4 when the value is missing and 1 otherwise.
            If Me._precipitation_6 = -99999 Then
                Me._6RRRtR.AutoFill(Me._precipitation_6, 4)
            Else
                Me._6RRRtR.AutoFill(Me._precipitation_6, 1)
            End If
        End Set
    End Property

    Public Property Precipitation_24() As Single Implements ISYNOP_IR.Precipitation_24
        Get
            Return Me._precipitation_24
        End Get
        Set(ByVal value As Single)
            Me._precipitation_24 = value
            ' Written only at 06, in section 333.
            Me._7R24R24R24R24.AutoFill(Me._precipitation_24)
        End Set
    End Property
    Public Property SurfaceTemperature() As Single Implements ISYNOP_IR.SurfaceTemperature
        Get
            Return Me._surfaceTemperature
        End Get
        Set(ByVal value As Single)
            Me._surfaceTemperature = value
            ' The empty first two arguments leave E and sn to other calls.
            Me._3ESnTgTg.AutoFill("", "", Me._surfaceTemperature)
        End Set
    End Property
    Public Property DewPoint() As Single Implements ISYNOP_IR.DewPoint
        Get
            Return Me._dewPoint
        End Get
        Set(ByVal value As Single)
            Me._dewPoint = value
            ' The dew point fills group 2.
            Me._2snTdTdTd.AutoFill("", Me._dewPoint)
        End Set
    End Property
    Public Property WetTemperature() As Single Implements ISYNOP_IR.WetTemperature
        Get
            Return Me._wetTemperature
        End Get
        Set(ByVal value As Single)
            Me._wetTemperature = value
            ' Fills group 9snTwTwTw, whose text starts section 555.
            Me._9snTwTwTw.AutoFill("", Me._wetTemperature)
        End Set
    End Property

    Public Property QFF() As Single Implements ISYNOP_IR.QFF
        Get
            Return Me._QFF
        End Get
        Set(ByVal value As Single)
            Me._QFF = value
            ' QFF fills group 4.
            Me._4PPPP.AutoFill(Me._QFF)
        End Set
    End Property
    Public Property Evaporation() As Single Implements ISYNOP_IR.Evaporation
        Get
            Return Me._evaporation
        End Get
        Set(ByVal value As Single)
            Me._evaporation = value
            ' iE defaults to 1 when it has not been set.
            If Me._5EEEiE._iE.Value = "" Then
                Me._5EEEiE.AutoFill(Me._evaporation, 1)
            Else
                ' An iE set earlier, for instance through EvaporationInstrument_iE, is passed back
                ' with the new value.
                Me._5EEEiE.AutoFill(Me._evaporation, Me._5EEEiE._iE.Value)
            End If
        End Set
    End Property

    Public Property RelativeHumidity() As Single Implements ISYNOP_IR.RelativeHumidity
        Get
            Return Me._relativeHumidity
        End Get
        Set(ByVal value As Single)
            ' The value is only stored. Group 29 and the humidity checks read it directly.
            Me._relativeHumidity = value

        End Set
    End Property
    Public Property MinTemperature() As Single Implements ISYNOP_IR.MinTemperature
        Get
            Return Me._minTemperature
        End Get
        Set(ByVal value As Single)
            Me._minTemperature = value
            ' Written only at 03.
            Me._2snTnTnTn.AutoFill("", Me._minTemperature)
        End Set
    End Property

    Public Property MaxTemperature() As Single Implements ISYNOP_IR.MaxTemperature
        Get
            Return Me._maxTemperature
        End Get
        Set(ByVal value As Single)
            Me._maxTemperature = value
            ' Written only at 15.
            Me._1snTxTxTx.AutoFill("", Me._maxTemperature)
        End Set
    End Property

    Public Property AirPressure_1h() As Single Implements ISYNOP_IR.AirPressure_1h
        Get
            Return Me._airPressure_1h
        End Get
        Set(ByVal value As Single)
            Me._airPressure_1h = value
            ' Each pressure setter reruns _set5appp, so once all four pressures are set the result
            ' does not depend on the order they were set in.
            _set5appp()
        End Set
    End Property
    Public Property AirPressure_2h() As Single Implements ISYNOP_IR.AirPressure_2h
        Get
            Return Me._airPressure_2h
        End Get
        Set(ByVal value As Single)
            Me._airPressure_2h = value
            _set5appp()
        End Set
    End Property
    Public Property AirPressure_3h() As Single Implements ISYNOP_IR.AirPressure_3h
        Get
            Return Me._airPressure_3h
        End Get
        Set(ByVal value As Single)
            Me._airPressure_3h = value
            _set5appp()
        End Set
    End Property
    ''' <summary>
    ''' Recomputes group 5appp from the pressures 3 h, 2 h and 1 h ago and now (x1 to x4, oldest
    ''' first). Every pressure setter calls it, so it also runs while some fields still hold -99999.
    ''' The a worked out from such values is stored only when all four are set.
    ''' </summary>
    Public Sub _set5appp()
        ' Every branch below assigns a, and a is stored only when all four pressures are set.
        Dim a As Integer
        Dim x1 As Single = Me._airPressure_3h
        Dim x2 As Single = Me._airPressure_2h
        Dim x3 As Single = Me._airPressure_1h
        Dim x4 As Single = Me._airPressure
        ' When x2 lies between x1 and x3 and x3 lies between x2 and x4, the four readings move one
        ' way. x3 is then the middle point, except when the last hour moved more than 0.1 while
        ' the first hour moved at most 0.1; in that case x2 is used.
        If (x2 >= x1 AndAlso x2 <= x3) OrElse (x2 <= x1 AndAlso x2 >= x3) Then
            If (x3 >= x2 AndAlso x3 <= x4) OrElse (x3 <= x2 AndAlso x3 >= x4) Then
                If (Math.Abs(x3 - x4) <= 0.1F) Then
                    ' E.g. 1010.0, 1010.2, 1010.4 and 1010.45 rise steadily and the last step is
                    ' within 0.1, so x3 is the middle point.
                    a = _3point_a(x1, x3, x4)
                ElseIf (Math.Abs(x1 - x2) <= 0.1F) Then
                    ' The last step moved more than 0.1 while the first moved at most 0.1, so x2
                    ' is used as the middle point.
                    a = _3point_a(x1, x2, x4)
                Else
                    a = _3point_a(x1, x3, x4)
                End If
            Else
                ' x2 lies between x1 and x3 but x3 is not between x2 and x4, so x3 is taken as the
                ' middle point.
                a = _3point_a(x1, x3, x4)
            End If
        Else

            ' For readings that are not one-way, each ElseIf picks x2 or x3 as the middle point.
            ' The final test uses x3 when the last-hour step is no larger than the first-hour
            ' step.
            If (x3 >= x2 AndAlso x3 <= x4) OrElse (x3 <= x2 AndAlso x3 >= x4) Then
                ' x3 lies between x2 and x4 although x2 is out of line, so x2 is taken.
                a = _3point_a(x1, x2, x4)
            ElseIf (x1 >= x4 AndAlso x2 >= x4) OrElse (x1 <= x4 AndAlso x2 <= x4) Then
                ' x1 and x2 lie on the same side of x4, so x3 is taken.
                a = _3point_a(x1, x3, x4)
            ElseIf (x4 >= x1 AndAlso x3 >= x1) OrElse (x4 <= x1 AndAlso x3 <= x1) Then
                ' x4 and x3 lie on the same side of x1, so x2 is taken.
                a = _3point_a(x1, x2, x4)
            Else
                If Math.Abs(x3 - x4) <= Math.Abs(x1 - x2) Then
                    a = _3point_a(x1, x3, x4)
                Else
                    a = _3point_a(x1, x2, x4)
                End If
            End If

        End If
        ' E.g. with only the 3 h and current pressures set, 1010.8 then 1012.3 gives a 2 and equal
        ' values give 4. With either one missing, a keeps its previous value.
        If Me._airPressure_3h <> -99999 AndAlso Me._airPressure_2h <> -99999 AndAlso Me._airPressure_1h <> -99999 AndAlso Me._airPressure <> -99999 Then
            Me._5appp._a.Value = CStr(a)
        ElseIf Me._airPressure_3h <> -99999 AndAlso Me._airPressure <> -99999 Then
            If Me._airPressure_3h < Me._airPressure Then
                Me._5appp._a.Value = 2
            ElseIf Me._airPressure_3h > Me._airPressure Then
                Me._5appp._a.Value = 7
            Else
                Me._5appp._a.Value = 4
            End If
        End If

        If Me._airPressure_3h <> -99999 AndAlso Me._airPressure <> -99999 Then
            ' ppp gets the absolute change, e.g. 1012.3 and 1010.8 give 1.5. With the bounds 0 and
            ' 9, SetParameter records a larger change but does not apply it, and QC_Check then
            ' lists it as out of range.
            SetParameter(SynopParameters.PressureTendencyChange_ppp, Math.Abs(Me._airPressure - Me._airPressure_3h), 0, 9)
        End If

    End Sub

    ''' <summary>
    ''' Turns three pressures (oldest, middle, current) into the tendency code a. d1 and d2 are the
    ''' two step changes in tenths, rounded with Math.Round's default banker's rounding. E.g.
    ''' 1010.0, 1010.3, 1010.5 give d1 = 3 and d2 = 2 and return 2; 1010.0, 1009.9, 1009.8 give -1
    ''' and -1 and return 7.
    ''' </summary>
    Private Function _3point_a(ByVal p1 As Double, ByVal p2 As Double, ByVal p3 As Double) As Integer
        ' The Single fields arrive as Double, so a step such as 1010.3 minus 1010.0 times 10 is
        ' only about 3, and Math.Round brings it to 3.
        Dim d1 As Integer = Math.Round(((p2 - p1) * 10))
        Dim d2 As Integer = Math.Round(((p3 - p2) * 10))
        ' Rows test d1 as ≥2, 1, 0, -1 and then ≤-2 in the outer Else. Inside each row d2 is
        ' tested the same way, and the last Else catches d2 ≤ -2.
        If d1 >= 2 Then
            If d2 >= 2 Then
                ' Two rises of at least 0.2 give 2.
                Return 2
            ElseIf d2 = 1 Then
                Return 1
            ElseIf d2 = 0 Then
                Return 1
            ElseIf d2 = -1 Then
                ' A rise followed by a 0.1 fall gives 0.
                Return 0
            ElseIf p3 >= p1 Then
                Return 0
            Else
                Return 8
            End If
        ElseIf d1 = 1 Then
            If d2 >= 2 Then
                ' A 0.1 rise followed by a rise of at least 0.2 gives 3.
                Return 3
            ElseIf d2 = 1 Then
                Return 2
            ElseIf d2 = 0 Then
                Return 1
            ElseIf d2 = -1 Then
                ' Up 0.1 then down 0.1 gives 4.
                Return 4
            Else
                Return 8
            End If
        ElseIf d1 = 0 Then
            If d2 >= 2 Then
                Return 3
            ElseIf d2 = 1 Then
                Return 3
            ElseIf d2 = 0 Then
                ' No change in either step gives 4, e.g. 1010.0 three times.
                Return 4
            ElseIf d2 = -1 Then
                Return 8
            Else
                Return 8
            End If
        ElseIf d1 = -1 Then
            If d2 >= 2 Then
                Return 3
            ElseIf d2 = 1 Then
                Return 4
            ElseIf d2 = 0 Then
                ' E.g. 1010.0, 1009.9 and 1009.9 give -1 and 0 and return 6.
                Return 6
            ElseIf d2 = -1 Then
                Return 7
            Else
                Return 8
            End If
        Else
            If d2 >= 2 Then
                ' This mirrors the case above: a fall of at least 0.2 followed by a rise of at
                ' least 0.2. A current value not above the oldest gives 5, otherwise 3.
                If p3 <= p1 Then
                    Return 5
                Else
                    Return 3
                End If
            ElseIf d2 = 1 Then
                Return 5
            ElseIf d2 = 0 Then
                Return 6
            ElseIf d2 = -1 Then
                Return 6
            Else
                ' Two falls of at least 0.2 give 7.
                Return 7
            End If

        End If
    End Function
    '===================================

End Class
