' Holds one METAR or SPECI observation as a flat set of properties and turns it into report text.
' Callers fill the properties directly, through SetParameter, or through AddCloudGroup.
' SetParameter maps loose strings, numbers or enums onto each field and skips blank, sentinel or
' out-of-range input. AddCloudGroup places cloud layers into free slots. Unset numbers stay at -1
' or -9999 and unset enums at NOT_SET, and GenerateReport tests for exactly those values while it
' builds the report group by group. GenerateReport also reads horizontal visibility from the
' MetarFrmptr form and the AboveHeight value from GetRegKey, decides CAVOK, NSC and SKC itself,
' and stores those flags back on the instance. Option Compare Text makes every = and <> between
' strings in this class ignore case.
Option Compare Text

Public Class cMETAR


    ''' <summary>
    ''' Keys for SetParameter, one per settable field; each member names the property or field that
    ''' its Select Case branch writes. Numbering starts at 1, so a Parameters value of 0 matches no
    ''' branch and sets nothing.
    ''' </summary>
    Public Enum Parameters
        Title = 1
        IsCorrection
        IsSpecial
        StationID
        IsReplication


        Day
        Hour
        Minute
        IsAuto
        WindDirection
        IsVRB_VariableWindDirection
        WindSpeed_mps
        GustyWindSpeed_mps
        SpeedUnit
        WindDirection_dndndn
        WindDirection_dxdxdx
        HorisontalVisibility
        IsNDV_noDirectionalVariations


        MinimumVisibility
        MinimumVisibilityDirection



        RunwayNumber_1
        RunwayParallelCode_1
        RunwayVisualRange_mean1st5m_1
        RunwayVisualRange_mean2nd5m_1
        RunwayVisualRange_mean10m_1
        RunwayVisualRange_minimum10m_mean1m_1
        RunwayVisualRange_maximum10m_mean1m_1
        RunwayVisualRange_current_1
        RunwayVisualRange_minimumDeviceRange_1
        RunwayVisualRange_maximumDeviceRange_1

        RunwayNumber_2
        RunwayParallelCode_2
        RunwayVisualRange_mean1st5m_2
        RunwayVisualRange_mean2nd5m_2
        RunwayVisualRange_mean10m_2
        RunwayVisualRange_minimum10m_mean1m_2
        RunwayVisualRange_maximum10m_mean1m_2
        RunwayVisualRange_current_2
        RunwayVisualRange_minimumDeviceRange_2
        RunwayVisualRange_maximumDeviceRange_2

        RunwayNumber_3
        RunwayParallelCode_3
        RunwayVisualRange_mean1st5m_3
        RunwayVisualRange_mean2nd5m_3
        RunwayVisualRange_mean10m_3
        RunwayVisualRange_minimum10m_mean1m_3
        RunwayVisualRange_maximum10m_mean1m_3
        RunwayVisualRange_current_3
        RunwayVisualRange_minimumDeviceRange_3
        RunwayVisualRange_maximumDeviceRange_3

        RunwayNumber_4
        RunwayParallelCode_4
        RunwayVisualRange_mean1st5m_4
        RunwayVisualRange_mean2nd5m_4
        RunwayVisualRange_mean10m_4
        RunwayVisualRange_minimum10m_mean1m_4
        RunwayVisualRange_maximum10m_mean1m_4
        RunwayVisualRange_current_4
        RunwayVisualRange_minimumDeviceRange_4
        RunwayVisualRange_maximumDeviceRange_4


        ObservedWeather_1
        ObservedWeather_2
        ObservedWeather_3


        CloudAmount_1
        CloudHeight_1
        CloudAmount_2
        CloudHeight_2
        CloudAmount_3
        CloudHeight_3
        AdditionalCloudGroup_CB_or_TCU_amount_1
        AdditionalCloudGroup_CB_or_TCU_type_1
        AdditionalCloudGroup_CB_or_TCU_height_1
        AdditionalCloudGroup_CB_or_TCU_amount_2
        AdditionalCloudGroup_CB_or_TCU_type_2
        AdditionalCloudGroup_CB_or_TCU_height_2
        IsNSC_noSignificantCloud
        IsSKC_skyClear
        IsNCD_noCloudDetected
        IsSkyObscured
        VerticalVisibility
        HighestMinimumSectorAltitude
        IsCAVOK


        AirTemperature
        DewPoint
        QNH_pressure
        QNH_pressure_Inch


        RecentWeather_1
        RecentWeather_2
        RecentWeather_3


        WindShearRunwayNumber_1
        WindShearRunwayParallelCode_1
        WindShearRunwayNumber_2
        WindShearRunwayParallelCode_2
        WindShearRunwayNumber_3
        WindShearRunwayParallelCode_3
        WindShearRunwayNumber_4
        WindShearRunwayParallelCode_4
        IsWSALLRWY_windShearInAllRunways


        SeaTemperature
        SeaState


        StateOfRunwayNumber_1
        StateOfRunwayParallelCode_1
        StateOfRunwayDeposit_1
        StateOfRunwayContamination_1
        StateOfRunwayDepthOfDeposit_under100mm_1
        StateOfRunwayDepthOfDeposit_over100mm_1
        StateOfRunwayFrictionCoefficient_1
        StateOfRunwayBrakingAction_1
        StateOfRunway_isSNOCLO_snowClosed_1
        StateOfRunway_isCLRD_cleared_1

        StateOfRunwayNumber_2
        StateOfRunwayParallelCode_2
        StateOfRunwayDeposit_2
        StateOfRunwayContamination_2
        StateOfRunwayDepthOfDeposit_under100mm_2
        StateOfRunwayDepthOfDeposit_over100mm_2
        StateOfRunwayFrictionCoefficient_2
        StateOfRunwayBrakingAction_2
        StateOfRunway_isSNOCLO_snowClosed_2
        StateOfRunway_isCLRD_cleared_2

        StateOfRunwayNumber_3
        StateOfRunwayParallelCode_3
        StateOfRunwayDeposit_3
        StateOfRunwayContamination_3
        StateOfRunwayDepthOfDeposit_under100mm_3
        StateOfRunwayDepthOfDeposit_over100mm_3
        StateOfRunwayFrictionCoefficient_3
        StateOfRunwayBrakingAction_3
        StateOfRunway_isSNOCLO_snowClosed_3
        StateOfRunway_isCLRD_cleared_3

        StateOfRunwayNumber_4
        StateOfRunwayParallelCode_4
        StateOfRunwayDeposit_4
        StateOfRunwayContamination_4
        StateOfRunwayDepthOfDeposit_under100mm_4
        StateOfRunwayDepthOfDeposit_over100mm_4
        StateOfRunwayFrictionCoefficient_4
        StateOfRunwayBrakingAction_4
        StateOfRunway_isSNOCLO_snowClosed_4
        StateOfRunway_isCLRD_cleared_4


        IsNOSIG_noSignificantChanges
        RMK


        ObservedWeather_Text
        RecentWeather_Text
        RVR_Text
        WindShear_Text
        RunwayState_Text
    End Enum

    ''' <summary>
    ''' GenerateReport writes the title into the report by member name through ToString, so these
    ''' names appear verbatim in the output. SetParameter maps the value 1 to SPECI.
    ''' </summary>
    Public Enum Titles
        METAR
        SPECI
    End Enum

    ''' <summary>
    ''' Order matters here: GenerateReport indexes Choose with SpeedUnit + 1 to pick both the
    ''' conversion factor from m/s and the calm threshold (KMH first, then KT, then MPS).
    ''' SetParameter maps the numbers 0, 1 and 2 in the same order, and the member name is appended
    ''' to the wind group as the unit suffix.
    ''' </summary>
    Public Enum SpeedUnits
        KMH
        KT
        MPS
    End Enum

    ''' <summary>
    ''' The member name is appended straight after the minimum visibility digits, e.g. 1200 with SW
    ''' gives "1200SW". SetParameter relies on N to NW being 0 to 7 when it halves an index into its
    ''' list of spellings.
    ''' </summary>
    Public Enum EightDirections
        NOT_SET = -1
        N
        NE
        E
        SE
        S
        SW
        W
        NW
    End Enum

    ''' <summary>
    ''' The numbers, not the declaration order, are what count: SetParameter's lookup list holds
    ''' three spellings per code in the order Center, Left, Right, LL, RR, so dividing the list
    ''' index by 3 must land on these values.
    ''' </summary>
    Public Enum ParallelRunways
        NOT_SET = -1
        LL = 3
        Left = 1
        Center = 0
        Right = 2
        RR = 4
    End Enum

    ''' <summary>
    ''' A weather value is a sum of fields that AddWeather takes apart by arithmetic. Intensity or
    ''' VC sits in 0 to 3, one descriptor is a multiple of 4 up to 32, precipitation types are bit
    ''' flags of 36 times a power of two, and one obscuration or other phenomenon is a multiple of
    ''' 18432. Light rain showers, for example, are 1 + 24 + 72 = 97. Changing any number here
    ''' breaks both AddWeather and the code table in SetParameter.
    ''' </summary>
    Public Enum Weather
        NOT_SET = -1

        INTENSITY_Moderate_noSign = 0
        INTENSITY_Light_minusSign = 1
        INTENSITY_Heavy_plusSign = 2

        ''' <summary>
        ''' VC shares the 0 to 3 slot with intensity, so one value can carry either VC or an
        ''' intensity sign, not both.
        ''' </summary>
        PROXIMITY_InTheVicinity_VC = 3

        DESCRIPTOR_Shallow_MI = 4
        DESCRIPTOR_Patches_BC = 8
        DESCRIPTOR_Partial_PR = 12
        DESCRIPTOR_LowDrifting_DR = 16
        DESCRIPTOR_Blowing_BL = 20
        DESCRIPTOR_Shower_SH = 24
        DESCRIPTOR_Thunderstorm_TS = 28
        DESCRIPTOR_Freezing_FZ = 32

        ''' <summary>
        ''' Each precipitation value is 36 times the next power of two, so several can be added into
        ''' one value. All nine together sum to 36 * 511 = 18396, which with at most 35 from the
        ''' lower fields stays below 18432 and never spills into the obscuration field.
        ''' </summary>
        PRECIPITATION_Drizzle_DZ = 36
        PRECIPITATION_Rain_RA = 72
        PRECIPITATION_Snow_SN = 144
        PRECIPITATION_SnowGrains_SG = 288
        PRECIPITATION_IceCrystals_IC = 576
        PRECIPITATION_IcePellets_PL = 1152
        PRECIPITATION_Hail_GR = 2304
        PRECIPITATION_SmallHail_or_SnowPellets_GS = 4608
        PRECIPITATION_UnknownPrecipitation_UP = 9216

        ''' <summary>
        ''' Obscurations and the OTHER group are whole multiples of 18432, from 1 to 12 times, so
        ''' only one of them fits in a single value.
        ''' </summary>
        OBSCURATION_Mist_BR = 18432
        OBSCURATION_Fog_FG = 36864
        OBSCURATION_Smoke_FU = 55296
        OBSCURATION_VolcanicAsh_VA = 73728
        OBSCURATION_WidespreadDust_DU = 92160
        OBSCURATION_Sand_SA = 110592
        OBSCURATION_Haze_HZ = 129024

        OTHER_Dust_or_Sand_whirls_PO = 147456
        OTHER_Squalls_SQ = 165888
        OTHER_FunnelClouds_FC = 184320
        OTHER_Sandstorm_SS = 202752
        OTHER_Duststorm_DS = 221184
    End Enum

    ''' <summary>
    ''' The cloud amount properties of this type carry okta counts in practice: SetParameter stores
    ''' 1, 3, 5 or 8 for a code, and AddCloudGroup stores the number it is given. Only _clouds,
    ''' through GetCloudAmount, turns oktas into these members, whose values 1 to 4 then index FEW,
    ''' SCT, BKN and OVC.
    ''' </summary>
    Public Enum CloudAmounts
        NOT_SET = -1
        Few_FEW = 1
        Scattered_SCT = 2
        Brocken_BKN = 3
        Overcast_OVC = 4
    End Enum

    ''' <summary>
    ''' _clouds keeps the type as an integer and picks the suffix with Choose(type + 2), so -1 and 0
    ''' add no suffix, 1 adds CB and 2 adds TCU.
    ''' </summary>
    Public Enum CloudTypes
        NOT_SET = -1
        CB = 1
        TCU = 2
    End Enum

    ''' <summary>
    ''' Like the other runway-state enums below, this is set by SetParameter by name or number
    ''' through Enum.Parse, or by direct assignment.
    ''' </summary>
    Public Enum RunwayDeposits

        NOT_SET = -1
        ClearAndDry = 0
        Damp = 1
        WetAndWaterPatches = 2
        RimeAndFrostCovered = 3
        DrySnow = 4
        WetSnow = 5
        Slush = 6
        Ice = 7
        CompactedOrRolledSnow = 8
        FrozenRutsOrRidges = 9
        TypeOfDepositNotReported = 10

    End Enum
    ''' <summary>
    ''' Members are sparse (1, 2, 5, 9 and 10), so a numeric value only matches a name when it is
    ''' one of these.
    ''' </summary>
    Public Enum ExtendOfRunwayContamination
        NOT_SET = -1
        LessThan_10_percentOfRunwayContaminated = 1
        _11_percentTo_25_percentOfRunwayContaminated = 2
        _26_percentTo_50_percentOfRunwayContaminated = 5
        _51_percentTo_100_percentOfRunwayContaminated = 9
        NotReported = 10
    End Enum

    ''' <summary>
    ''' Values run from 92 to 100 with NOT_SET as -1; the report itself reads none of them.
    ''' </summary>
    Public Enum DepthOfDeposit_over100mm

        NOT_SET = -1
        _10cm = 92
        _15cm = 93
        _20cm = 94
        _25cm = 95
        _30cm = 96
        _35cm = 97
        _40cm_or_More = 98
        nonOperational_DepthNotReported = 99
        NotSignificant_or_NotMeasurable = 100

    End Enum

    Public Enum RunwayBrakingActions
        NOT_SET = -1
        BrakingAction_Poor = 91
        BrakingAction_Medium_Poor = 92
        BrakingAction_Medium = 93
        BrakingAction_Medium_Good = 94
        BrakingAction_Good = 95
        Unreliable = 99
        NotReported_or_RunwayNotOperational = 100

    End Enum

    ''' <summary>
    ''' GenerateReport writes the numeric value as the digit after "/S", e.g. Slight gives "/S3".
    ''' </summary>
    Public Enum SeaStates
        NOT_SET = -1
        Calm_glassy = 0
        Calm_rippled = 1
        Smooth = 2
        Slight = 3
        Moderate = 4
        Rough = 5
        VeryRough = 6
        High = 7
        VeryHigh = 8
        Phenomenal = 9

    End Enum

    ''' <summary>
    ''' Written first in the report, by member name; IsSpecial has no effect on it.
    ''' </summary>
    Public Property Title As Titles = Titles.METAR

    ''' <summary>
    ''' IsCorrection adds " COR" right after the title. IsSpecial is stored but GenerateReport does
    ''' not read it.
    ''' </summary>
    Public Property IsCorrection As Boolean = False
    Public Property IsSpecial As Boolean = False
    ''' <summary>
    ''' Written as given whenever it is not Nothing. GenerateReport raises error bit 0 when it is
    ''' Nothing or not exactly four characters long, but still writes it.
    ''' </summary>
    Public Property StationID As String = Nothing
    ''' <summary>
    ''' Adds " NIL" right after the time group.
    ''' </summary>
    Public Property IsReplication As Boolean = False

#Region "Day Hour Auto And Wind"

    ''' <summary>
    ''' -1 means not set: GenerateReport then writes "//" for that part of the time group and raises
    ''' an error bit (Day bit 1, Hour bit 2, Minute bit 3).
    ''' </summary>
    Public Property Day As Integer = -1
    Public Property Hour As Integer = -1
    Public Property Minute As Integer = -1

    ''' <summary>
    ''' Defaults to True, so " AUTO" is written unless a caller clears it. It also stops " VV///"
    ''' from being written when VerticalVisibility is -1.
    ''' </summary>
    Public Property IsAuto As Boolean = True

    ''' <summary>
    ''' -1 makes the report write "///". Other values are rounded to tens on output, and a value
    ''' that rounds to 0 is written as 360.
    ''' </summary>
    Public Property WindDirection As Integer = -1                   'Takes the wind direction, in degrees
    ''' <summary>
    ''' When True, "VRB" replaces the direction digits and the dndndn/dxdxdx sector is not written.
    ''' It has no effect when the wind counts as calm.
    ''' </summary>
    Public Property IsVRB_VariableWindDirection As Boolean = False

    ''' <summary>
    ''' Stored in metres per second whatever SpeedUnit says, and converted only when the report is
    ''' built. The unset value -1 converts to a negative number, which lands in the calm branch and
    ''' writes "/////" plus the unit.
    ''' </summary>
    Public Property WindSpeed_mps As Integer = -1
    ''' <summary>
    ''' -1 means no gust. Any value of 0 or more is written as a G group, with no comparison against
    ''' the mean speed.
    ''' </summary>
    Public Property GustyWindSpeed_mps As Integer = -1
    ''' <summary>
    ''' Chooses the output unit only; the stored speeds stay in m/s.
    ''' </summary>
    Public Property SpeedUnit As SpeedUnits = SpeedUnits.KMH

    ''' <summary>
    ''' These two hold the extremes of a variable direction in degrees. The sector is written only
    ''' when either one is above 0 and VRB is off, each rounded to tens, e.g. 184 and 236 give "
    ''' 180V240".
    ''' </summary>
    Public Property WindDirection_dndndn As Integer = -1
    Public Property WindDirection_dxdxdx As Integer = -1

    ''' <summary>
    ''' GenerateReport does not read this property; it takes horizontal visibility from the text box
    ''' on the MetarFrmptr form.
    ''' </summary>
    Public Property HorisontalVisibility As Integer = -1                    'Takes the horisontal visibility, in meters.This entry will typically be a multiple of 50 metres up to 800 metres; then a multiple of 100 metres up to 5 km; then a multiple of 1 kilometre up to a maximum of 9 km.
    ''' <summary>
    ''' Appended as "NDV" directly after the visibility group, with no space, and never together
    ''' with CAVOK.
    ''' </summary>
    Public Property IsNDV_noDirectionalVariations As Boolean = False            'True, if weather conditions--build into the visibility group of a METAR or SPECI message--do not vary in any direction.


    ''' <summary>
    ''' In metres, with -1 for none. It is written after the horizontal visibility, or alone when
    ''' the form gives none. It uses the same step rounding, followed by the name of
    ''' MinimumVisibilityDirection when that is set.
    ''' </summary>
    Public Property MinimumVisibility As Integer = -1
    Public Property MinimumVisibilityDirection As EightDirections = EightDirections.NOT_SET

#End Region

#Region "Runway Visual Range RVR"
    ''' <summary>
    ''' The RVR properties are filled by SetParameter, but GenerateReport formats none of them; the
    ''' RVR group in the report comes only from RVR_Text.
    ''' </summary>
    Public Property RunwayNumber_1 As String = Nothing
    Public Property RunwayParallelCode_1 As ParallelRunways = ParallelRunways.NOT_SET
    Public Property RunwayVisualRange_mean1st5m_1 As Integer = -1                             'Mean RVR value during 2 previous minutes 1st 5 minutes for the designated period of time; in metres 
    Public Property RunwayVisualRange_mean2nd5m_1 As Integer = -1                             'Mean RVR value during 2 previous minutes 2nd 5 minutes for the designated period of time; in metres
    Public Property RunwayVisualRange_mean10m_1 As Integer = -1                               'Mean RVR value during 2 previous minutes 10 minutes for the designated period of time; in metres
    Public Property RunwayVisualRange_minimum10m_mean1m_1 As Integer = -1                     'Minmium value during 10 previous minutes, mean in 1 minute, starting from 10 previous minutes up to 1 previous minute for the designated period of time; in metres
    Public Property RunwayVisualRange_maximum10m_mean1m_1 As Integer = -1                     'Maximum value during 10 previous minutes, mean in 1 minute, starting from 10 previous minutes up to 1 previous minute for the designated period of time; in metres
    Public Property RunwayVisualRange_current_1 As Integer = -1                               'Mean RVR for the last 2 minutes for the designated period of time; in metres
    Public Property RunwayVisualRange_minimumDeviceRange_1 As Integer = -1
    Public Property RunwayVisualRange_maximumDeviceRange_1 As Integer = -1

    Public Property RunwayNumber_2 As String = Nothing
    Public Property RunwayParallelCode_2 As ParallelRunways = ParallelRunways.NOT_SET
    Public Property RunwayVisualRange_mean1st5m_2 As Integer = -1
    Public Property RunwayVisualRange_mean2nd5m_2 As Integer = -1
    Public Property RunwayVisualRange_mean10m_2 As Integer = -1
    Public Property RunwayVisualRange_minimum10m_mean1m_2 As Integer = -1
    Public Property RunwayVisualRange_maximum10m_mean1m_2 As Integer = -1
    Public Property RunwayVisualRange_current_2 As Integer = -1
    Public Property RunwayVisualRange_minimumDeviceRange_2 As Integer = -1
    Public Property RunwayVisualRange_maximumDeviceRange_2 As Integer = -1

    Public Property RunwayNumber_3 As String = Nothing
    Public Property RunwayParallelCode_3 As ParallelRunways = ParallelRunways.NOT_SET
    Public Property RunwayVisualRange_mean1st5m_3 As Integer = -1
    Public Property RunwayVisualRange_mean2nd5m_3 As Integer = -1
    Public Property RunwayVisualRange_mean10m_3 As Integer = -1
    Public Property RunwayVisualRange_minimum10m_mean1m_3 As Integer = -1
    Public Property RunwayVisualRange_maximum10m_mean1m_3 As Integer = -1
    Public Property RunwayVisualRange_current_3 As Integer = -1
    Public Property RunwayVisualRange_minimumDeviceRange_3 As Integer = -1
    Public Property RunwayVisualRange_maximumDeviceRange_3 As Integer = -1

    Public Property RunwayNumber_4 As String = Nothing
    Public Property RunwayParallelCode_4 As ParallelRunways = ParallelRunways.NOT_SET
    Public Property RunwayVisualRange_mean1st5m_4 As Integer = -1
    Public Property RunwayVisualRange_mean2nd5m_4 As Integer = -1
    Public Property RunwayVisualRange_mean10m_4 As Integer = -1
    Public Property RunwayVisualRange_minimum10m_mean1m_4 As Integer = -1
    Public Property RunwayVisualRange_maximum10m_mean1m_4 As Integer = -1
    Public Property RunwayVisualRange_current_4 As Integer = -1
    Public Property RunwayVisualRange_minimumDeviceRange_4 As Integer = -1
    Public Property RunwayVisualRange_maximumDeviceRange_4 As Integer = -1

#End Region

#Region "Observed Weather Group"
    ''' <summary>
    ''' Each slot holds a packed Weather sum decoded by AddWeather. All three are ignored when
    ''' ObservedWeather_Text is not empty, and the second and third are written only when the first
    ''' is set.
    ''' </summary>
    Public Property ObservedWeather_1 As Weather = Weather.NOT_SET                   'the designated weather condition
    Public Property ObservedWeather_2 As Weather = Weather.NOT_SET
    Public Property ObservedWeather_3 As Weather = Weather.NOT_SET
#End Region

#Region "Cloud Groups And No significant cloud"
    ''' <summary>
    ''' Despite the CloudAmounts type this holds an okta count. NOT_SET (-1) marks the slot as free
    ''' for AddCloudGroup and leaves it out of _clouds.
    ''' </summary>
    Public Property CloudAmount_1 As CloudAmounts = CloudAmounts.NOT_SET           'the amount of cloud expressed in terms of eighths (oktas) of the sky dome covered
    Public Property CloudHeight_1 As Integer = -1           'the height of the base of the clouds above the airfield level at which the observation is being made, in metres.
    Public Property CloudAmount_2 As CloudAmounts = CloudAmounts.NOT_SET
    Public Property CloudHeight_2 As Integer = -1
    Public Property CloudAmount_3 As CloudAmounts = CloudAmounts.NOT_SET
    Public Property CloudHeight_3 As Integer = -1
    ''' <summary>
    ''' AddCloudGroup fills these additional slots with CB or TCU layers, and also with plain layers
    ''' once slots 1 to 3 are taken. A plain layer keeps the type -1 here, so _clouds treats it like
    ''' any other plain layer.
    ''' </summary>
    Public Property AdditionalCloudGroup_CB_or_TCU_amount_1 As CloudAmounts = CloudAmounts.NOT_SET
    Public Property AdditionalCloudGroup_CB_or_TCU_type_1 As CloudTypes = CloudTypes.NOT_SET
    Public Property AdditionalCloudGroup_CB_or_TCU_height_1 As Integer = -1
    Public Property AdditionalCloudGroup_CB_or_TCU_amount_2 As CloudAmounts = CloudAmounts.NOT_SET
    Public Property AdditionalCloudGroup_CB_or_TCU_type_2 As CloudTypes = CloudTypes.NOT_SET
    Public Property AdditionalCloudGroup_CB_or_TCU_height_2 As Integer = -1

    ''' <summary>
    ''' GenerateReport tests NSC, then NCD, then SKC, and the first True one replaces the cloud
    ''' groups. GenerateReport can set NSC and SKC itself and never sets them back to False.
    ''' </summary>
    Public Property IsNSC_noSignificantCloud As Boolean = False
    Public Property IsSKC_skyClear As Boolean = False
    Public Property IsNCD_noCloudDetected As Boolean = False
    Public Property IsSkyObscured As Boolean = False

#End Region

#Region "isCAVOK, VerticallyVisibility and MinimumSpecitalVisibility"
    ''' <summary>
    ''' In metres, with two negative codes: -1 for a vertical visibility given as "/" and -2 for a
    ''' blank one. Any value of 0 or more replaces the cloud groups with a VV group, and the
    ''' automatic CAVOK, NSC and SKC checks run only while this is negative.
    ''' </summary>
    Public Property VerticalVisibility As Integer = -1
    ''' <summary>
    ''' Only stored here; when GenerateReport tests cloud heights, it uses the AboveHeight value
    ''' from GetRegKey instead.
    ''' </summary>
    Public Property HighestMinimumSectorAltitude As Integer = 1500

    ''' <summary>
    ''' When True, " CAVOK" replaces the visibility, NDV, weather and cloud groups. GenerateReport
    ''' also sets it itself when its conditions hold.
    ''' </summary>
    Public Property IsCAVOK As Boolean = False
#End Region

#Region "AirTemperature, DewPoint and QNH_Pressures"
    ''' <summary>
    ''' -9999 marks not set and is the exact value GenerateReport tests for. SetParameter drops
    ''' -9999 input, so normally only these initialisers produce it.
    ''' </summary>
    Private _airTemperature As Single = -9999
    Private _dewPoint As Single = -9999
    Private _QNH_pressure As Single = -9999
    Private _QNH_pressure_Inch As Single = -9999

    ''' <summary>
    ''' Stored rounded to one decimal by MyMath.round; the report rounds it again to whole degrees.
    ''' </summary>
    Public Property AirTemperature As Single
        Get
            Return _airTemperature
        End Get
        Set(ByVal value As Single)
            _airTemperature = MyMath.round(value, 1, CType(2, MidpointRounding))
        End Set
    End Property

    Public Property DewPoint As Single
        Get
            Return _dewPoint
        End Get
        Set(ByVal value As Single)
            _dewPoint = MyMath.round(value, 1, CType(2, MidpointRounding))
        End Set
    End Property

    ''' <summary>
    ''' Stored to one decimal. The report then truncates it with Math.Floor, e.g. 1013.9 gives
    ''' "Q1013".
    ''' </summary>
    Public Property QNH_Pressure As Single
        Get
            Return _QNH_pressure
        End Get
        Set(ByVal value As Single)
            _QNH_pressure = MyMath.round(value, 1, CType(2, MidpointRounding))
        End Set
    End Property

    ''' <summary>
    ''' Stored to two decimals. -1 is a separate code that makes the report write " A////", while
    ''' -9999 leaves the group out.
    ''' </summary>
    Public Property QNH_Pressure_Inch As Single
        Get
            Return _QNH_pressure_Inch
        End Get
        Set(ByVal value As Single)
            _QNH_pressure_Inch = MyMath.round(value, 2, CType(2, MidpointRounding))
        End Set
    End Property
#End Region

#Region "Recent Weather"
    ''' <summary>
    ''' Filled by SetParameter in the same way as ObservedWeather, but the RE group in the report is
    ''' built only from RecentWeather_Text.
    ''' </summary>
    Public Property RecentWeather_1 As Weather = Weather.NOT_SET
    Public Property RecentWeather_2 As Weather = Weather.NOT_SET
    Public Property RecentWeather_3 As Weather = Weather.NOT_SET
#End Region

#Region "WindShear"
    ''' <summary>
    ''' Filled by SetParameter; the report writes wind shear only from WindShear_Text, and it does
    ''' not read IsWSALLRWY_windShearInAllRunways either.
    ''' </summary>
    Public Property WindShearRunwayNumber_1 As String = Nothing
    Public Property WindShearRunwayParallelCode_1 As ParallelRunways = ParallelRunways.NOT_SET
    Public Property WindShearRunwayNumber_2 As String = Nothing
    Public Property WindShearRunwayParallelCode_2 As ParallelRunways = ParallelRunways.NOT_SET
    Public Property WindShearRunwayNumber_3 As String = Nothing
    Public Property WindShearRunwayParallelCode_3 As ParallelRunways = ParallelRunways.NOT_SET
    Public Property WindShearRunwayNumber_4 As String = Nothing
    Public Property WindShearRunwayParallelCode_4 As ParallelRunways = ParallelRunways.NOT_SET
    Public Property IsWSALLRWY_windShearInAllRunways As Boolean = False
#End Region

#Region "SeaStates"
    ''' <summary>
    ''' -9999 marks not set. SetParameter rounds the value to whole degrees before this setter
    ''' applies its one-decimal rounding.
    ''' </summary>
    Private _seaTemperature As Single = -9999

    Public Property SeaTemperature As Single
        Get
            Return _seaTemperature
        End Get
        Set(ByVal value As Single)
            _seaTemperature = MyMath.round(value, 1, CType(2, MidpointRounding))
        End Set
    End Property
    Public Property SeaState As SeaStates = SeaStates.NOT_SET
#End Region

#Region "State Of Runway"
    ''' <summary>
    ''' The runway-state properties are stored only; the runway-state group in the report comes from
    ''' RunwayState_Text.
    ''' </summary>
    Public Property StateOfRunwayNumber_1 As String = Nothing
    Public Property StateOfRunwayParallelCode_1 As ParallelRunways = ParallelRunways.NOT_SET
    Public Property StateOfRunwayDeposit_1 As RunwayDeposits = RunwayDeposits.NOT_SET
    Public Property StateOfRunwayContamination_1 As ExtendOfRunwayContamination = ExtendOfRunwayContamination.NOT_SET
    Public Property StateOfRunwayDepthOfDeposit_under100mm_1 As Single = -1
    Public Property StateOfRunwayDepthOfDeposit_over100mm_1 As DepthOfDeposit_over100mm = DepthOfDeposit_over100mm.NOT_SET
    Public Property StateOfRunwayFrictionCoefficient_1 As Single = -1
    Public Property StateOfRunwayBrakingAction_1 As RunwayBrakingActions = RunwayBrakingActions.NOT_SET
    Public Property StateOfRunway_isSNOCLO_snowClosed_1 As Boolean = False
    Public Property StateOfRunway_isCLRD_cleared_1 As Boolean = False

    Public Property StateOfRunwayNumber_2 As String = Nothing
    Public Property StateOfRunwayParallelCode_2 As ParallelRunways = ParallelRunways.NOT_SET
    Public Property StateOfRunwayDeposit_2 As RunwayDeposits = RunwayDeposits.NOT_SET
    Public Property StateOfRunwayContamination_2 As ExtendOfRunwayContamination = ExtendOfRunwayContamination.NOT_SET
    Public Property StateOfRunwayDepthOfDeposit_under100mm_2 As Single = -1
    Public Property StateOfRunwayDepthOfDeposit_over100mm_2 As DepthOfDeposit_over100mm = DepthOfDeposit_over100mm.NOT_SET
    Public Property StateOfRunwayFrictionCoefficient_2 As Single = -1
    Public Property StateOfRunwayBrakingAction_2 As RunwayBrakingActions = RunwayBrakingActions.NOT_SET
    Public Property StateOfRunway_isSNOCLO_snowClosed_2 As Boolean = False
    Public Property StateOfRunway_isCLRD_cleared_2 As Boolean = False

    Public Property StateOfRunwayNumber_3 As String = Nothing
    Public Property StateOfRunwayParallelCode_3 As ParallelRunways = ParallelRunways.NOT_SET
    Public Property StateOfRunwayDeposit_3 As RunwayDeposits = RunwayDeposits.NOT_SET
    Public Property StateOfRunwayContamination_3 As ExtendOfRunwayContamination = ExtendOfRunwayContamination.NOT_SET
    Public Property StateOfRunwayDepthOfDeposit_under100mm_3 As Single = -1
    Public Property StateOfRunwayDepthOfDeposit_over100mm_3 As DepthOfDeposit_over100mm = DepthOfDeposit_over100mm.NOT_SET
    Public Property StateOfRunwayFrictionCoefficient_3 As Single = -1
    Public Property StateOfRunwayBrakingAction_3 As RunwayBrakingActions = RunwayBrakingActions.NOT_SET
    Public Property StateOfRunway_isSNOCLO_snowClosed_3 As Boolean = False
    Public Property StateOfRunway_isCLRD_cleared_3 As Boolean = False

    Public Property StateOfRunwayNumber_4 As String = Nothing
    Public Property StateOfRunwayParallelCode_4 As ParallelRunways = ParallelRunways.NOT_SET
    Public Property StateOfRunwayDeposit_4 As RunwayDeposits = RunwayDeposits.NOT_SET
    Public Property StateOfRunwayContamination_4 As ExtendOfRunwayContamination = ExtendOfRunwayContamination.NOT_SET
    Public Property StateOfRunwayDepthOfDeposit_under100mm_4 As Single = -1
    Public Property StateOfRunwayDepthOfDeposit_over100mm_4 As DepthOfDeposit_over100mm = DepthOfDeposit_over100mm.NOT_SET
    Public Property StateOfRunwayFrictionCoefficient_4 As Single = -1
    Public Property StateOfRunwayBrakingAction_4 As RunwayBrakingActions = RunwayBrakingActions.NOT_SET
    Public Property StateOfRunway_isSNOCLO_snowClosed_4 As Boolean = False
    Public Property StateOfRunway_isCLRD_cleared_4 As Boolean = False

#End Region

#Region "Trends No significantChanges RMK Observed_Text Recent_Text"
    ''' <summary>
    ''' Adds " NOSIG" after the runway state text and before RMK.
    ''' </summary>
    Public Property IsNOSIG_noSignificantChanges As Boolean = False
    ''' <summary>
    ''' Nothing leaves the remark out. Any other value adds " RMK " followed by the text, even when
    ''' the text is empty.
    ''' </summary>
    Public Property RMK As String = Nothing


    ''' <summary>
    ''' When not empty, this text replaces the three ObservedWeather values in the report. It also
    ''' blocks the automatic CAVOK decision.
    ''' </summary>
    Public Property ObservedWeather_Text As String = ""
    ''' <summary>
    ''' Written after " RE" with no space in between, e.g. "SHRA" gives " RESHRA". An empty string
    ''' leaves the group out.
    ''' </summary>
    Public Property RecentWeather_Text As String = ""
    ''' <summary>
    ''' These three texts are appended as they are, with no separator, so each must start with its
    ''' own leading space. Text that is blank or all spaces is skipped.
    ''' </summary>
    Public RVR_Text As String = ""
    Public WindShear_Text As String = ""
    Public RunwayState_Text As String = ""

#End Region


    ''' <summary>
    ''' Maps an okta count to the amount code used in the report: 1 to 2 FEW, 3 to 4 SCT, 5 to 7
    ''' BKN, 8 OVC. 0 and anything above 8 give NOT_SET. Only _clouds calls it, after layers have
    ''' been thinned.
    ''' </summary>
    Private Function GetCloudAmount(ByVal value As Integer) As CloudAmounts
        If value = 0 Then
            Return CloudAmounts.NOT_SET
        ElseIf value <= 2 Then
            Return CloudAmounts.Few_FEW
        ElseIf value <= 4 Then
            Return CloudAmounts.Scattered_SCT
        ElseIf value <= 7 Then
            Return CloudAmounts.Brocken_BKN
        ElseIf value = 8 Then
            Return CloudAmounts.Overcast_OVC
        Else
            Return CloudAmounts.NOT_SET
        End If
    End Function

    ''' <summary>
    ''' Puts one reported layer into the first free slot for its type; a slot is free while its
    ''' amount is NOT_SET. amount is an okta count as text, or "TR", which counts as 1, and height
    ''' is in metres. The amount is stored raw rather than as a CloudAmounts member, because _clouds
    ''' later filters and maps by oktas.
    ''' </summary>
    Public Sub AddCloudGroup(ByVal amount As String, ByVal type As CloudTypes, ByVal height As String)
        ' The string "1" assigned here then goes through Val like any other amount.
        If amount.ToUpper = "TR" Then
            amount = 1
        End If
        ' Zero, and text that Val cannot read (which also gives 0), adds nothing, so no slot is
        ' filled with 0 oktas.
        If Val(amount) = 0 Then
            Exit Sub
        End If
        Dim lamount As CloudAmounts = Val(amount)
        Dim lheight As Integer = Val(height)
        Select Case CInt(type)
            ' Only one CB layer is kept: a second CB is dropped, and so is any CB when both
            ' additional slots are already taken.
            Case CloudTypes.CB
                If _additionalCloudGroup_CB_or_TCU_type_1 <> CloudTypes.CB AndAlso _additionalCloudGroup_CB_or_TCU_type_2 <> CloudTypes.CB Then
                    If _additionalCloudGroup_CB_or_TCU_amount_1 = CloudAmounts.NOT_SET Then
                        _additionalCloudGroup_CB_or_TCU_amount_1 = lamount
                        _additionalCloudGroup_CB_or_TCU_type_1 = CloudTypes.CB
                        _additionalCloudGroup_CB_or_TCU_height_1 = lheight
                    ElseIf _additionalCloudGroup_CB_or_TCU_amount_2 = CloudAmounts.NOT_SET Then
                        _additionalCloudGroup_CB_or_TCU_amount_2 = lamount
                        _additionalCloudGroup_CB_or_TCU_type_2 = CloudTypes.CB
                        _additionalCloudGroup_CB_or_TCU_height_2 = lheight
                    End If
                End If
            ' Only one TCU layer is kept. Slot 1 is used only when both its type and its amount
            ' are unset; otherwise slot 2 is written, replacing whatever it held.
            Case CloudTypes.TCU
                If _additionalCloudGroup_CB_or_TCU_type_1 <> CloudTypes.TCU AndAlso _additionalCloudGroup_CB_or_TCU_type_2 <> CloudTypes.TCU Then
                    If _additionalCloudGroup_CB_or_TCU_type_1 = CloudTypes.NOT_SET AndAlso _additionalCloudGroup_CB_or_TCU_amount_1 = CloudAmounts.NOT_SET Then
                        _additionalCloudGroup_CB_or_TCU_amount_1 = lamount
                        _additionalCloudGroup_CB_or_TCU_type_1 = CloudTypes.TCU
                        _additionalCloudGroup_CB_or_TCU_height_1 = lheight
                    Else
                        _additionalCloudGroup_CB_or_TCU_amount_2 = lamount
                        _additionalCloudGroup_CB_or_TCU_type_2 = CloudTypes.TCU
                        _additionalCloudGroup_CB_or_TCU_height_2 = lheight
                    End If
                End If
            ' Plain layers fill slots 1 to 3 in order, then spill into the additional slots and
            ' leave the type there unchanged. A sixth plain layer is dropped. For example, three
            ' calls with 1, 3 and 5 oktas fill CloudAmount_1 to CloudAmount_3.
            Case CloudTypes.NOT_SET
                If _cloudAmount_1 = CloudAmounts.NOT_SET Then
                    _cloudAmount_1 = lamount
                    _cloudHeight_1 = lheight
                ElseIf _cloudAmount_2 = CloudAmounts.NOT_SET Then
                    _cloudAmount_2 = lamount
                    _cloudHeight_2 = lheight
                ElseIf _cloudAmount_3 = CloudAmounts.NOT_SET Then
                    _cloudAmount_3 = lamount
                    _cloudHeight_3 = lheight
                ElseIf _additionalCloudGroup_CB_or_TCU_amount_1 = CloudAmounts.NOT_SET Then
                    _additionalCloudGroup_CB_or_TCU_amount_1 = lamount
                    _additionalCloudGroup_CB_or_TCU_height_1 = lheight
                ElseIf _additionalCloudGroup_CB_or_TCU_amount_2 = CloudAmounts.NOT_SET Then
                    _additionalCloudGroup_CB_or_TCU_amount_2 = lamount
                    _additionalCloudGroup_CB_or_TCU_height_2 = lheight
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Builds the report in a fixed group order: title, station, time, NIL/AUTO, wind, CAVOK or
    ''' visibility, RVR text, weather, cloud or VV, temperatures, pressures, RE text, wind shear
    ''' text, sea group, runway state text, NOSIG and RMK. Each failed header check adds its bit to
    ''' the errorCode passed in, so a missing station and minute add 1 + 8 = 9. It also stores
    ''' CAVOK, NSC, SKC and sky-obscured flags and enables the form's report button.
    ''' </summary>
    Public Function GenerateReport(Optional ByRef errorCode As Integer = 0) As String
        Dim result As String = ""
        ' power is the bit position for the next raiseErrorCode check. It moves on with every
        ' call, so the order of the four checks below fixes which bit means what.
        Dim power As Integer = 0
        result &= Me.Title.ToString
        If _isCorrection Then result &= " COR"
        raiseErrorCode(Me.StationID Is Nothing OrElse Me.StationID.Length <> 4, errorCode, power)
        ' The station is written whenever it is present, even when its length raised error bit 0.
        If Me.StationID IsNot Nothing Then
            result &= " " & Me.StationID
        End If
        raiseErrorCode(Me.Day = -1, errorCode, power)
        raiseErrorCode(Me.Hour = -1, errorCode, power)
        raiseErrorCode(Me.Minute = -1, errorCode, power)


        result &= " "
        ' Day, hour and minute are each written as two digits, or "//" when -1; e.g. day 5, hour 9
        ' and minute 30 give " 050930Z".
        If _day = -1 Then
            result &= "//"
        Else
            result &= Format(Math.Abs(_day), "00")
        End If
        If _hour = -1 Then
            result &= "//"
        Else
            result &= Format(Math.Abs(_hour), "00")
        End If
        If _minute = -1 Then
            result &= "//"
        Else
            result &= Format(Math.Abs(_minute), "00")
        End If
        result &= "Z"
        If _isReplication Then
            result &= " NIL"
        End If
        If _isAuto Then result &= " AUTO"

        ' Converts m/s to the output unit, with Choose picking 3.6 for KMH, 3600/1852 for KT and 1
        ' for MPS. Convert.ToInt32 on a Decimal rounds to the nearest integer, ties to even, so 5
        ' m/s in KT is 9.72 and gives 10.
        Dim lwindSpeed_inUnit As Integer = Convert.ToInt32(_WindSpeed_mps * CDec(Choose(_speedUnit + 1, (60 * 60) / 1000, 3600 / 1852, 1)))

        ' Below 2 km/h, or below 1 in KT or MPS, the wind counts as calm and writes "00000" plus
        ' the unit, e.g. 0 m/s in KT gives " 00000KT". A negative stored speed means unset and
        ' writes "/////" instead.
        If lwindSpeed_inUnit < Choose(_speedUnit + 1, 2, 1, 1) Then
            If _WindSpeed_mps >= 0 Then result &= " 00000" & _speedUnit.ToString Else result &= " /////" & _speedUnit.ToString
        Else
            If _isVRB_VariableWindDirection Then
                result &= " " & "VRB"
            Else
                ' The direction is rounded to the nearest ten degrees, e.g. 254 gives "250". A
                ' value that rounds to 0, such as 3, is written as "360".
                If WindDirection = -1 Then
                    result &= " " & "///"
                ElseIf (MyMath.round(Math.Abs(WindDirection) / 10, 0, CType(2, MidpointRounding)) * 10 = 0) Then
                    result &= " " & "360"
                Else
                    result &= " " & Format((Math.Abs(MyMath.round(WindDirection / 10, 0, CType(2, MidpointRounding))) * 10), "000")
                End If
            End If
            ' Speeds at or above each unit's top value are written with P, e.g. 55 m/s in MPS
            ' gives "P49". Below that the speed has at least two digits, so 120 km/h stays "120".
            If (_speedUnit = SpeedUnits.KT AndAlso lwindSpeed_inUnit >= 100) Then
                result &= "P99"
            ElseIf (_speedUnit = SpeedUnits.MPS AndAlso lwindSpeed_inUnit >= 50) Then
                result &= "P49"
            ElseIf (_speedUnit = SpeedUnits.KMH AndAlso lwindSpeed_inUnit >= 200) Then
                result &= "P199"
            Else
                result &= Format(Math.Abs(lwindSpeed_inUnit), "00")
            End If

            ' The gust uses the same conversion. An unset gust (-1) converts to a negative number,
            ' misses the P branches and is then skipped by the >= 0 test.
            Dim lgustyWindSpeed_inUnit As Integer = Convert.ToInt32(_gustyWindSpeed_mps * CDec(Choose(_speedUnit + 1, (60 * 60) / 1000, 3600 / 1852, 1)))
            If (_speedUnit = SpeedUnits.KT AndAlso lgustyWindSpeed_inUnit >= 100) Then
                result &= "GP99"
            ElseIf (_speedUnit = SpeedUnits.MPS AndAlso lgustyWindSpeed_inUnit >= 50) Then
                result &= "GP49"
            ElseIf (_speedUnit = SpeedUnits.KMH AndAlso lgustyWindSpeed_inUnit >= 200) Then
                result &= "GP199"
            Else
                If _gustyWindSpeed_mps >= 0 Then
                    result &= "G" & Format(Math.Abs(lgustyWindSpeed_inUnit), "00")
                End If
            End If
            result &= _speedUnit.ToString
            ' The sector is written only inside the non-calm branch, so a calm wind never carries
            ' one.
            If Not _isVRB_VariableWindDirection Then
                If (_windDirection_dxdxdx > 0 OrElse _windDirection_dndndn > 0) Then result &= " " & Format(Math.Abs(MyMath.round(Me._windDirection_dndndn / 10, 0, CType(2, MidpointRounding)) * 10), "000") & "V" & Format(Math.Abs(MyMath.round(Me._windDirection_dxdxdx / 10, 0, CType(2, MidpointRounding)) * 10), "000")
            End If
        End If

        ' Horizontal visibility is read from the form's text box, not from HorisontalVisibility.
        ' The text is converted to a whole number and multiplied by 1000 when the unit box shows
        ' Km. Empty or unreadable text leaves -1, which later selects the output with minimum
        ' visibility only.
        Dim lhvisibility As Integer = -1
        Try
            If MetarFrmptr.txtHVisibility.Text <> "" Then
                lhvisibility = MetarFrmptr.txtHVisibility.Text.Trim
                If MetarFrmptr.CmbVisibility.SelectedItem = "m" Then
                ElseIf MetarFrmptr.CmbVisibility.SelectedItem = "Km" Then
                    lhvisibility *= 1000
                End If
            End If
        Catch ex As Exception

        End Try

        ' The automatic CAVOK, SKC and NSC decisions run only while VerticalVisibility is
        ' negative; a measured vertical visibility skips all of them.
        If _verticalVisibility < 0 Then

            ' CAVOK needs visibility of at least 10000 m, no observed weather (neither text nor
            ' values), no CB in either additional slot, and no layer from 0 up to but excluding
            ' AboveHeight. Unused slots have height -1 and pass the test. AboveHeight is read with
            ' GetRegKey for each comparison.
            If lhvisibility >= 10000 Then ' maximum visibility
                If _observedWeather_text = "" AndAlso _observedWeather_1 = Weather.NOT_SET AndAlso _observedWeather_2 = Weather.NOT_SET AndAlso _observedWeather_3 = Weather.NOT_SET Then
                    If Not ((_cloudHeight_1 >= 0 AndAlso _cloudHeight_1 < CDbl(GetRegKey("Software\Lordabex\AWS\Config", "AboveHeight"))) OrElse
                       (_cloudHeight_2 >= 0 AndAlso _cloudHeight_2 < CDbl(GetRegKey("Software\Lordabex\AWS\Config", "AboveHeight"))) OrElse
                       (_cloudHeight_3 >= 0 AndAlso _cloudHeight_3 < CDbl(GetRegKey("Software\Lordabex\AWS\Config", "AboveHeight"))) OrElse
                       (_additionalCloudGroup_CB_or_TCU_height_1 >= 0 AndAlso _additionalCloudGroup_CB_or_TCU_height_1 < CDbl(GetRegKey("Software\Lordabex\AWS\Config", "AboveHeight"))) OrElse
                       (_additionalCloudGroup_CB_or_TCU_height_2 >= 0 AndAlso _additionalCloudGroup_CB_or_TCU_height_2 < CDbl(GetRegKey("Software\Lordabex\AWS\Config", "AboveHeight")))) Then
                        If _additionalCloudGroup_CB_or_TCU_type_1 <> CloudTypes.CB AndAlso _additionalCloudGroup_CB_or_TCU_type_2 <> CloudTypes.CB Then
                            _isCAVOK = True 'MOMENSI VABASTE BA TAEEN MIANGIN DAR VARAK NIST AGAR BOD ZENDE DAR HAVA PECH VA TAB BAYAD SHOD VARAK CAVOK NIST
                        End If
                    End If
                End If
            Else ' less than 10000 visibility mahdud
                ' Below 10000 m, or with no visibility from the form, and with no layers at all,
                ' SKC is set only when VerticalVisibility is not -1 (for example -2). With layers,
                ' NSC is set when no set layer is at or below AboveHeight. This test includes
                ' AboveHeight itself, unlike the CAVOK test.
                If _cloudAmount_1 = CloudAmounts.NOT_SET AndAlso _cloudAmount_2 = CloudAmounts.NOT_SET AndAlso _cloudAmount_3 = CloudAmounts.NOT_SET AndAlso _additionalCloudGroup_CB_or_TCU_amount_1 = CloudAmounts.NOT_SET AndAlso _additionalCloudGroup_CB_or_TCU_amount_2 = CloudAmounts.NOT_SET Then
                    If _verticalVisibility <> -1 Then
                        _isSKC_skyClear = True ' agar hic hadei bashe ba _cloudAmount_1 valid
                    End If
                Else
                    If Not ((_cloudAmount_1 <> CloudAmounts.NOT_SET AndAlso _cloudHeight_1 <= CDbl(GetRegKey("Software\Lordabex\AWS\Config", "AboveHeight"))) OrElse
                    (_cloudAmount_2 <> CloudAmounts.NOT_SET AndAlso _cloudHeight_2 <= CDbl(GetRegKey("Software\Lordabex\AWS\Config", "AboveHeight"))) OrElse
                    (_cloudAmount_3 <> CloudAmounts.NOT_SET AndAlso _cloudHeight_3 <= CDbl(GetRegKey("Software\Lordabex\AWS\Config", "AboveHeight"))) OrElse
                    (_additionalCloudGroup_CB_or_TCU_amount_1 <> CloudAmounts.NOT_SET AndAlso _additionalCloudGroup_CB_or_TCU_height_1 <= CDbl(GetRegKey("Software\Lordabex\AWS\Config", "AboveHeight"))) OrElse
                    (_additionalCloudGroup_CB_or_TCU_amount_2 <> CloudAmounts.NOT_SET AndAlso _additionalCloudGroup_CB_or_TCU_height_2 <= CDbl(GetRegKey("Software\Lordabex\AWS\Config", "AboveHeight")))) Then
                        _isNSC_noSignificantCloud = True    ' Mahdud va observed weather nadashte bashe va abr '  pain >(BasheAboveHight) '  hozhi START ALLREADY BE Dast avordim (ONLY IF The Visibility Was LESS THAN 10 Km
                    End If
                End If
            End If
        End If
        ' IsSkyObscured becomes True when a vertical visibility was given, in metres or as "/"
        ' (-1); a blank one (-2) leaves it unchanged.
        If _verticalVisibility >= 0 OrElse _verticalVisibility = -1 Then
            _isSkyObscured = True
        End If

        ' The flags decided above are fields of the instance and nothing here clears them. A later
        ' call on the same object therefore still writes an earlier CAVOK, NSC or SKC even after
        ' the data has changed.
        If _isCAVOK Then
            result &= " CAVOK"
        Else
            ' With no horizontal visibility from the form, only the minimum visibility is written,
            ' or "////" when that is unset too.
            If lhvisibility = -1 Then
                If _minimumVisibility > -1 Then
                    Dim minimumVisibility As Integer = _minimumVisibility
                    ' Rounds down to the reporting step: 50 m up to 800, 100 m up to 5000 and 1000
                    ' m up to 9999, while anything larger becomes 9999. For example, 760 gives
                    ' 0750, 4370 gives 4300 and 7800 gives 7000.
                    If minimumVisibility <= 800 Then
                        minimumVisibility = (minimumVisibility \ 50) * 50
                    ElseIf minimumVisibility <= 5000 Then
                        minimumVisibility = (minimumVisibility \ 100) * 100
                    ElseIf minimumVisibility <= 9999 Then
                        minimumVisibility = (minimumVisibility \ 1000) * 1000
                    Else
                        minimumVisibility = 9999
                    End If
                    result &= " " & Format(minimumVisibility, "0000") & IIf(_minimumVisibilityDirection = EightDirections.NOT_SET, "", _minimumVisibilityDirection.ToString)
                Else
                    result &= " " & "////"
                End If
            Else
                ' The same stepping applies to the form's visibility, e.g. 12000 gives 9999. The
                ' minimum visibility group follows when it is set, with the same rounding and its
                ' direction name.
                Dim hvisibility As Integer = lhvisibility
                Try
                    If hvisibility <= 800 Then
                        hvisibility = (hvisibility \ 50) * 50
                    ElseIf hvisibility <= 5000 Then
                        hvisibility = (hvisibility \ 100) * 100
                    ElseIf hvisibility <= 9999 Then
                        hvisibility = (hvisibility \ 1000) * 1000
                    Else
                        hvisibility = 9999
                    End If
                    result &= " " & Format(hvisibility, "0000")
                Catch ex As Exception
                End Try
                Try
                    If _minimumVisibility > -1 Then
                        hvisibility = _minimumVisibility
                        If hvisibility <= 800 Then
                            hvisibility = (hvisibility \ 50) * 50
                        ElseIf hvisibility <= 5000 Then
                            hvisibility = (hvisibility \ 100) * 100
                        ElseIf hvisibility <= 9999 Then
                            hvisibility = (hvisibility \ 1000) * 1000
                        Else
                            hvisibility = 9999
                        End If
                        result &= " " & Format(hvisibility, "0000") & IIf(_minimumVisibilityDirection = EightDirections.NOT_SET, "", _minimumVisibilityDirection.ToString)
                    End If
                Catch ex As Exception
                End Try
            End If
            ' NDV is appended with no space, e.g. "9999NDV".
            If _isNDV_noDirectionalVariations Then result &= "NDV"
        End If
        ' The RVR text is added whether or not CAVOK was written.
        If RVR_Text.Trim <> "" Then
            result &= RVR_Text
        End If
        If Not _isCAVOK Then
            ' Free weather text wins. With no text and no first weather value, "//" is written
            ' unless the visibility is between 5000 and 10000 (both excluded) or any cloud layer
            ' is set.
            If _observedWeather_text <> "" Then
                result = result & " " & _observedWeather_text
            ElseIf _observedWeather_1 = Weather.NOT_SET Then
                If Not ((lhvisibility > 5000 AndAlso lhvisibility < 10000) OrElse _cloudAmount_2 <> CloudAmounts.NOT_SET OrElse _cloudAmount_3 <> CloudAmounts.NOT_SET OrElse _additionalCloudGroup_CB_or_TCU_amount_1 <> CloudAmounts.NOT_SET OrElse _cloudAmount_1 <> CloudAmounts.NOT_SET OrElse _additionalCloudGroup_CB_or_TCU_amount_2 <> CloudAmounts.NOT_SET) Then
                    result &= " //"
                End If
            Else
                ' Each AddWeather call adds its own leading space and does nothing for NOT_SET, so
                ' an unset second or third value adds nothing.
                AddWeather(Me._observedWeather_1, result)
                AddWeather(Me._observedWeather_2, result)
                AddWeather(Me._observedWeather_3, result)
            End If

            ' Only the first match is written: NSC, NCD, SKC, then the sky-obscured cases, then
            ' the normal cloud list.
            If _isNSC_noSignificantCloud Then
                result &= " NSC"
            ElseIf _isNCD_noCloudDetected Then
                result &= " NCD"
            ElseIf _isSKC_skyClear Then
                result &= " SKC"
            ElseIf _isSkyObscured Then
                ' -2 (a blank vertical visibility) writes just the cloud list. -1 writes " VV///"
                ' unless AUTO is set, then the cloud list. A value of 0 or more writes VV with
                ' metres \ 30 in three digits, e.g. 450 gives "VV015".
                If _verticalVisibility = -2 Then
                    result &= _clouds()
                ElseIf _verticalVisibility = -1 Then
                    If Not _isAuto Then result &= " VV///"
                    result &= _clouds()
                ElseIf _verticalVisibility >= 0 Then
                    result &= " VV" & Format(Math.Abs(_verticalVisibility \ 30), "000")
                End If
            Else
                result &= _clouds()
            End If
        End If
        ' Temperatures are rounded to whole degrees and prefixed with M when negative, e.g. 21.4
        ' and -3.4 give " 21/M03". An unset air temperature gives "///" and an unset dew point
        ' "//".
        result &= " "
        If _airTemperature = -9999 Then
            result &= "//" & "/"
        Else
            If _airTemperature < 0 Then result &= "M"
            result &= Format(Math.Abs(MyMath.round(_airTemperature, 0, CType(2, MidpointRounding))), "00") & "/"
        End If

        If _dewPoint = -9999 Then
            result &= "//" & ""
        Else
            If _dewPoint < 0 Then result &= "M"
            result &= Format(Math.Abs(MyMath.round(_dewPoint, 0, CType(2, MidpointRounding))), "00")
        End If

        result &= " " & "Q"
        If _QNH_pressure = -9999 Then
            result &= "////"
        Else
            result &= Format(Math.Abs(Math.Floor(_QNH_pressure)), "0000")   ' we MUST use CHOP or FLOR math we can not ROUND away!!!
        End If
        ' The inch group is optional: -9999 leaves it out, -1 writes " A////", and other values
        ' are written as hundredths in four digits, e.g. 29.92 gives " A2992".
        If Not _QNH_pressure_Inch = -9999 Then
            If _QNH_pressure_Inch = -1 Then
                result &= " " & "A////"
            Else
                result &= " " & "A" & Format(Math.Abs(MyMath.round(_QNH_pressure_Inch * 100, 0, CType(2, MidpointRounding))), "0000")
            End If
        End If
        If Not _recentWeather_text = "" Then
            result &= " RE" & _recentWeather_text
        End If
        If WindShear_Text.Trim <> "" Then
            result &= WindShear_Text
        End If

        ' The sea group appears when either part is set, and each missing part is written with
        ' slashes. Temperature 18 with SeaState Slight gives " W18/S3", and temperature 18 alone
        ' gives " W18/S/".
        If _seaTemperature <> -9999 OrElse _seaState <> SeaStates.NOT_SET Then
            If _seaTemperature = -9999 Then
                result &= " W//"
            Else
                result &= " W" & IIf(_seaTemperature < 0, "M", "") & Format(Math.Abs(MyMath.round(_seaTemperature, 0, CType(2, MidpointRounding))), "00")
            End If
            If _seaState = SeaStates.NOT_SET Then
                result &= "/S/"
            Else
                result &= "/S" & Format(Val(_seaState), "0")
            End If
        End If
        If RunwayState_Text.Trim <> "" Then
            result &= RunwayState_Text
        End If

        If _isNOSIG_noSignificantChanges Then result &= " " & "NOSIG"

        If _rmk IsNot Nothing Then
            result &= " RMK " & _rmk
        End If
        ' Every report build also enables the button on the MetarFrmptr form, so this method
        ' depends on that form as well as on the instance's data.
        MetarFrmptr.btnReport.Enabled = True
        Return result
    End Function

    ''' <summary>
    ''' Builds the cloud text from the five slots as {oktas, type, height} triples, using type -1
    ''' for plain layers. The layers are sorted by height, thinned, merged and then formatted; when
    ''' nothing is left the result is " //////".
    ''' </summary>
    Private Function _clouds() As String
        Dim cloudList As New List(Of Integer())
        Dim strcloud As String
        If _cloudAmount_1 <> cMETAR.CloudAmounts.NOT_SET Then
            cloudList.Add(New Integer() {_cloudAmount_1, -1, _cloudHeight_1})
        End If
        If _cloudAmount_2 <> cMETAR.CloudAmounts.NOT_SET Then
            cloudList.Add(New Integer() {_cloudAmount_2, -1, _cloudHeight_2})
        End If
        If _cloudAmount_3 <> cMETAR.CloudAmounts.NOT_SET Then
            cloudList.Add(New Integer() {_cloudAmount_3, -1, _cloudHeight_3})
        End If

        If _additionalCloudGroup_CB_or_TCU_amount_1 <> cMETAR.CloudAmounts.NOT_SET Then
            cloudList.Add(New Integer() {_additionalCloudGroup_CB_or_TCU_amount_1, _additionalCloudGroup_CB_or_TCU_type_1, _additionalCloudGroup_CB_or_TCU_height_1})
        End If
        If _additionalCloudGroup_CB_or_TCU_amount_2 <> cMETAR.CloudAmounts.NOT_SET Then
            cloudList.Add(New Integer() {_additionalCloudGroup_CB_or_TCU_amount_2, _additionalCloudGroup_CB_or_TCU_type_2, _additionalCloudGroup_CB_or_TCU_height_2})
        End If
        ' Sorted by ascending height so the thinning below sees layers from the lowest up.
        cloudList = cloudList.OrderBy(Function(c As Integer()) c(2)).ToList

        ' i counts plain layers kept and j counts CB/TCU entries stepped over; a removal advances
        ' neither, so the next entry slides into position i + j. Kept plain layers need at least
        ' 1, 3, then 5 oktas, and a fourth would need 9, so at most three remain; CB/TCU entries
        ' are always kept. E.g. 2 oktas at 300, 2 at 600 and 5 at 900 keep 300 and 900.
        Dim i As Integer = 0
        Dim j As Integer = 0
        Do While i + j < cloudList.Count
            If cloudList(i + j)(1) = -1 Then
                If cloudList(i + j)(0) < IIf(i * 2 + 1 <= 5, i * 2 + 1, 9) Then cloudList.RemoveAt(i + j) Else i += 1
            Else
                j += 1
            End If
        Loop

        cloudList = cloudList.OrderBy(Function(c As Integer()) c(2)).ToList

        ' When both additional slots are set at the same height with one CB and one TCU, the TCU
        ' oktas are added to the CB entry and the TCU entries are removed. CB 2 and TCU 3 at 900,
        ' for example, become a single CB layer of 5 oktas. The arrays are references, so the +=
        ' on tCu changes the entry inside the list.
        If _additionalCloudGroup_CB_or_TCU_amount_1 <> CloudAmounts.NOT_SET AndAlso _additionalCloudGroup_CB_or_TCU_amount_2 <> CloudAmounts.NOT_SET AndAlso
            _additionalCloudGroup_CB_or_TCU_height_1 = _additionalCloudGroup_CB_or_TCU_height_2 AndAlso
            ((_additionalCloudGroup_CB_or_TCU_type_1 = CloudTypes.CB AndAlso _additionalCloudGroup_CB_or_TCU_type_2 = CloudTypes.TCU) OrElse
            (_additionalCloudGroup_CB_or_TCU_type_1 = CloudTypes.TCU AndAlso _additionalCloudGroup_CB_or_TCU_type_2 = CloudTypes.CB)) Then
            Dim tCu As Integer() = cloudList.First(Function(c As Integer()) c(1) = 1)
            tCu(0) += cloudList.First(Function(c As Integer()) c(1) = 2)(0)
            cloudList.RemoveAll(Function(c As Integer()) c(1) = 2)
        End If

        ' Each okta count becomes a CloudAmounts value from FEW (1) to OVC (4), so Choose below
        ' can index the code names.
        For Each c As Integer() In cloudList
            c(0) = GetCloudAmount(c(0))
        Next

        ' Up to 3000 m the height code is metres \ 30; above that it is 100 plus 10 for each full
        ' 300 m over 3000. So 600 gives 020, 3000 gives 100 and 4500 gives 150; BKN at 600 m is
        ' "BKN020" and 5 oktas of CB at 900 m is "BKN030CB". Layers are joined with single spaces.
        strcloud = String.Join(" ", cloudList.[Select](Function(c As Integer()) Choose(c(0), "FEW", "SCT", "BKN", "OVC") & IIf(Math.Abs(c(2)) <= 3000, Format(Math.Abs(c(2)) \ 30, "000"), Format(100 + ((Math.Abs(c(2)) - 3000) \ 300) * 10, "000")) & Choose(c(1) + 2, "", "", "CB", "TCU")).ToArray)

        If strcloud.Length > 0 Then strcloud = " " & strcloud Else strcloud = " //////"
        Return strcloud

    End Function

    ''' <summary>
    ''' Decodes one packed Weather value and appends it after a space, in the order: sign or VC,
    ''' descriptor, precipitation codes, then obscuration or other phenomenon. For 97: 97 Mod 4 - 1
    ''' = 0 gives "-", (97 Mod 36) \ 4 * 4 - 4 = 20 gives "SH", and (97 Mod 18432) \ 36 = 2 selects
    ''' RA, so the result is " -SHRA". NOT_SET and other negative values add nothing.
    ''' </summary>
    Private Sub AddWeather(ByVal weather As cMETAR.Weather, ByRef result As String)
        If CInt(weather) > -1 Then
            result &= " "
            ' Subtracting 1 moves moderate intensity (0) to -1, which matches no case, so it gets
            ' no sign.
            Select Case CInt(weather) Mod 4 - 1
                Case 0
                    result &= "-"
                Case 1
                    result &= "+"
                Case 2
                    result &= "VC"
            End Select
            ' Each case is the descriptor's enum value minus 4, e.g. TS (28) becomes 24. A value
            ' with no descriptor gives -4 and writes nothing.
            Select Case ((CInt(weather) Mod 36) \ 4) * 4 - 4
                Case 0
                    result &= "MI"
                Case 4
                    result &= "BC"
                Case 8
                    result &= "PR"
                Case 12
                    result &= "DR"
                Case 16
                    result &= "BL"
                Case 20
                    result &= "SH"
                Case 24
                    result &= "TS"
                Case 28
                    result &= "FZ"
            End Select
            ' The precipitation bits are walked from bit 8 down and each hit is prepended, so the
            ' codes come out in table order, e.g. 6 (RA + SN) gives "RASN".
            Dim precipitation As Integer = (CInt(weather) Mod 18432) \ 36
            Dim precipitationStr As String = ""
            Dim precipitations() As String = New String() {"DZ", "RA", "SN", "SG", "IC", "PL", "GR", "GS", "UP"}
            For i As Integer = 8 To 0 Step -1
                If precipitation >= 2 ^ i Then
                    precipitationStr = precipitations(i) & precipitationStr
                    precipitation -= 2 ^ i
                End If
            Next
            result &= precipitationStr

            ' Keeps only the multiple of 18432, which is the single obscuration or other
            ' phenomenon.
            Select Case (CInt(weather) \ 18432) * 18432
                Case 18432
                    result &= "BR"
                Case 36864
                    result &= "FG"
                Case 55296
                    result &= "FU"
                Case 73728
                    result &= "VA"
                Case 92160
                    result &= "DU"
                Case 110592
                    result &= "SA"
                Case 129024
                    result &= "HZ"
                Case 147456
                    result &= "PO"
                Case 165888
                    result &= "SQ"
                Case 184320
                    result &= "FC"
                Case 202752
                    result &= "SS"
                Case 221184
                    result &= "DS"
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Adds 2 ^ power to errorCode when state is True, and always moves power on by one. Each check
    ''' therefore owns a fixed bit by its call position, and inserting a new check shifts the bits
    ''' of every check after it.
    ''' </summary>
    Private Sub raiseErrorCode(ByVal state As Boolean,
                               ByRef errorCode As Integer,
                               ByRef power As Integer)
        If state Then
            errorCode += 2 ^ power
        End If
        power += 1
    End Sub

    ''' <summary>
    ''' Stores one value, given as a string, number, Boolean or enum, into the field named by
    ''' parameter. Where the field is an enum, it translates report codes and alternative spellings.
    ''' Assignments rely on VB's implicit conversion from Object. A value that cannot convert, or a
    ''' name Enum.Parse does not know, raises an exception to the caller, since only the range check
    ''' is inside the Try.
    ''' </summary>
    Public Sub SetParameter(ByVal parameter As Parameters,
                            ByVal value As Object,
                            Optional ByVal minimum As Object = Nothing,
                            Optional ByVal maximum As Object = Nothing)
        Dim lvalue As Object = value
        ' Nothing, blank text, the markers -9999, -99999 and -999999, and NaN all count as no data
        ' and leave the field unchanged. Val of "True" or "False" is 0, so Boolean input passes
        ' this test. Because blank text stops here, SetParameter can never clear a field.
        If lvalue Is Nothing OrElse CStr(lvalue).Trim = "" OrElse Val(lvalue) = -9999 OrElse Val(lvalue) = -99999 OrElse Val(lvalue) = -999999 OrElse Single.IsNaN(Val(lvalue)) OrElse Double.IsNaN(Val(lvalue)) Then
            Exit Sub
        End If
        Try
            ' Wind speed bypasses minimum and maximum and only logs values of 99 or more. Every
            ' other parameter is dropped when it is below minimum or above maximum. A failure
            ' inside these checks is logged and the assignment below still goes ahead.
            If parameter = Parameters.WindSpeed_mps Then
                If lvalue >= 99 Then
                    mduMain.WriteLog("SetParameter =WindSpeed_mps")
                End If
            ElseIf minimum IsNot Nothing AndAlso Val(lvalue) < Val(minimum) Then
                Exit Sub
            ElseIf maximum IsNot Nothing AndAlso Val(lvalue) > Val(maximum) Then
                Exit Sub
            End If
        Catch ex As Exception
            mduMain.WriteLog("SetParameter err" & ex.Message)
        End Try
        Select Case parameter
            Case Parameters.Title
                ' Any text containing SP, such as "speci", or the value 1 gives SPECI; everything
                ' else gives METAR.
                Me.Title = IIf(CStr(lvalue).Trim.ToUpper.Contains("SP") OrElse Val(lvalue) = 1, Titles.SPECI, Titles.METAR)
            Case Parameters.IsCorrection
                Me.IsCorrection = lvalue
            Case Parameters.IsSpecial
                Me.IsSpecial = lvalue
            Case Parameters.StationID
                ' Trimmed and upper-cased; GenerateReport checks that it is four characters long.
                Me.StationID = CStr(lvalue).Trim.ToUpper
            Case Parameters.IsReplication
                Me.IsReplication = lvalue

            ' Val keeps only the leading number, e.g. "05" gives 5 and "12Z" gives 12.
            Case Parameters.Day
                Me.Day = Val(lvalue)
            Case Parameters.Hour
                Me.Hour = Val(lvalue)
            Case Parameters.Minute
                Me.Minute = Val(lvalue)
            Case Parameters.IsAuto
                Me.IsAuto = lvalue
            ' Unlike the fields around it, this takes the value through implicit conversion rather
            ' than Val, so non-numeric text raises an exception here.
            Case Parameters.WindDirection
                Me.WindDirection = lvalue
            Case Parameters.IsVRB_VariableWindDirection
                Me.IsVRB_VariableWindDirection = lvalue
            Case Parameters.WindSpeed_mps
                Me.WindSpeed_mps = Val(lvalue)
            Case Parameters.GustyWindSpeed_mps
                Me.GustyWindSpeed_mps = Val(lvalue)
            Case Parameters.SpeedUnit
                ' Text containing K picks KT when it also contains T, otherwise KMH; text with S
                ' but no K picks MPS. Otherwise the numbers 0, 1 and 2 select KMH, KT and MPS, and
                ' any other value is assigned as given. E.g. "kt" gives KT, "km/h" KMH and "m/s"
                ' MPS. Contains ignores Option Compare Text, hence ToUpper.
                Me.SpeedUnit = IIf(CStr(lvalue).ToUpper.Contains("K"), IIf(CStr(lvalue).ToUpper.Contains("T"), SpeedUnits.KT, SpeedUnits.KMH), IIf(CStr(lvalue).ToUpper.Contains("S"), SpeedUnits.MPS, IIf(Val(lvalue) = 0, SpeedUnits.KMH, IIf(Val(lvalue) = 1, SpeedUnits.KT, IIf(Val(lvalue) = 2, SpeedUnits.MPS, lvalue)))))
            Case Parameters.WindDirection_dndndn
                Me.WindDirection_dndndn = Val(lvalue)
            Case Parameters.WindDirection_dxdxdx
                Me.WindDirection_dxdxdx = Val(lvalue)
            Case Parameters.HorisontalVisibility
                Me.HorisontalVisibility = Val(lvalue)
            Case Parameters.IsNDV_noDirectionalVariations
                Me.IsNDV_noDirectionalVariations = lvalue
            Case Parameters.MinimumVisibility
                Me.MinimumVisibility = Val(lvalue)
            Case Parameters.MinimumVisibilityDirection
                If TypeOf lvalue Is String Then
                    ' The list holds each direction as two spellings in enum order, so (index + 2)
                    ' \ 2 - 1 gives the member: "WS" at index 11 gives 5 (SW) and "SE" at index 6
                    ' gives 3. An unknown string has index -1 and gives NOT_SET.
                    Me.MinimumVisibilityDirection = (Array.FindIndex(Of String)("N,NN,NE,EN,E,EE,SE,ES,S,SS,SW,WS,W,WW,NW,WN".Split(","c), Function(st As String) st = CStr(lvalue).Trim.ToUpper) + 2) \ 2 - 1
                Else
                    Me.MinimumVisibilityDirection = lvalue
                End If

            Case Parameters.RunwayNumber_1
                Me.RunwayNumber_1 = CStr(lvalue).Trim
            Case Parameters.RunwayParallelCode_1
                If TypeOf lvalue Is String Then
                    ' Groups of three spellings in value order Center, Left, Right, LL, RR, so
                    ' (index + 3) \ 3 - 1 gives the code. "RIGHT" at index 7 gives 2 (Right), and
                    ' an unknown string gives index -1 and NOT_SET.
                    Me.RunwayParallelCode_1 = (Array.FindIndex(Of String)("C,CENTER,CENTRE,L,LEFT,LFET,R,RIGHT,RIGHT,LL,LLEFT,LFETLEFT,RR,RRIGHT,RIGHTRIGHT".Split(","c), Function(st As String) st = CStr(lvalue).Trim.ToUpper) + 3) \ 3 - 1
                Else
                    Me.RunwayParallelCode_1 = lvalue
                End If
            Case Parameters.RunwayVisualRange_mean1st5m_1
                ' RVR values are stored through Val with no rounding and no check beyond the
                ' optional minimum and maximum.
                Me.RunwayVisualRange_mean1st5m_1 = Val(lvalue)
            Case Parameters.RunwayVisualRange_mean2nd5m_1
                Me.RunwayVisualRange_mean2nd5m_1 = Val(lvalue)
            Case Parameters.RunwayVisualRange_mean10m_1
                Me.RunwayVisualRange_mean10m_1 = Val(lvalue)
            Case Parameters.RunwayVisualRange_minimum10m_mean1m_1
                Me.RunwayVisualRange_minimum10m_mean1m_1 = Val(lvalue)
            Case Parameters.RunwayVisualRange_maximum10m_mean1m_1
                Me.RunwayVisualRange_maximum10m_mean1m_1 = Val(lvalue)
            Case Parameters.RunwayVisualRange_current_1
                Me.RunwayVisualRange_current_1 = Val(lvalue)
            Case Parameters.RunwayVisualRange_minimumDeviceRange_1
                Me.RunwayVisualRange_minimumDeviceRange_1 = Val(lvalue)
            Case Parameters.RunwayVisualRange_maximumDeviceRange_1
                Me.RunwayVisualRange_maximumDeviceRange_1 = Val(lvalue)

            Case Parameters.RunwayNumber_2
                Me.RunwayNumber_2 = CStr(lvalue).Trim
            Case Parameters.RunwayParallelCode_2
                If TypeOf lvalue Is String Then
                    ' Same three-spelling lookup as for the first runway, e.g. "LL" at index 9
                    ' gives 3.
                    Me.RunwayParallelCode_2 = (Array.FindIndex(Of String)("C,CENTER,CENTRE,L,LEFT,LFET,R,RIGHT,RIGHT,LL,LLEFT,LFETLEFT,RR,RRIGHT,RIGHTRIGHT".Split(","c), Function(st As String) st = CStr(lvalue).Trim.ToUpper) + 3) \ 3 - 1
                Else
                    Me.RunwayParallelCode_2 = lvalue
                End If
            Case Parameters.RunwayVisualRange_mean1st5m_2
                Me.RunwayVisualRange_mean1st5m_2 = Val(lvalue)
            Case Parameters.RunwayVisualRange_mean2nd5m_2
                Me.RunwayVisualRange_mean2nd5m_2 = Val(lvalue)
            Case Parameters.RunwayVisualRange_mean10m_2
                Me.RunwayVisualRange_mean10m_2 = Val(lvalue)
            Case Parameters.RunwayVisualRange_minimum10m_mean1m_2
                Me.RunwayVisualRange_minimum10m_mean1m_2 = Val(lvalue)
            Case Parameters.RunwayVisualRange_maximum10m_mean1m_2
                Me.RunwayVisualRange_maximum10m_mean1m_2 = Val(lvalue)
            Case Parameters.RunwayVisualRange_current_2
                Me.RunwayVisualRange_current_2 = Val(lvalue)
            Case Parameters.RunwayVisualRange_minimumDeviceRange_2
                Me.RunwayVisualRange_minimumDeviceRange_2 = Val(lvalue)
            Case Parameters.RunwayVisualRange_maximumDeviceRange_2
                Me.RunwayVisualRange_maximumDeviceRange_2 = Val(lvalue)

            Case Parameters.RunwayNumber_3
                Me.RunwayNumber_3 = CStr(lvalue).Trim
            Case Parameters.RunwayParallelCode_3
                If TypeOf lvalue Is String Then
                    Me.RunwayParallelCode_3 = (Array.FindIndex(Of String)("C,CENTER,CENTRE,L,LEFT,LFET,R,RIGHT,RIGHT,LL,LLEFT,LFETLEFT,RR,RRIGHT,RIGHTRIGHT".Split(","c), Function(st As String) st = CStr(lvalue).Trim.ToUpper) + 3) \ 3 - 1
                Else
                    Me.RunwayParallelCode_3 = lvalue
                End If
            Case Parameters.RunwayVisualRange_mean1st5m_3
                Me.RunwayVisualRange_mean1st5m_3 = Val(lvalue)
            Case Parameters.RunwayVisualRange_mean2nd5m_3
                Me.RunwayVisualRange_mean2nd5m_3 = Val(lvalue)
            Case Parameters.RunwayVisualRange_mean10m_3
                Me.RunwayVisualRange_mean10m_3 = Val(lvalue)
            Case Parameters.RunwayVisualRange_minimum10m_mean1m_3
                Me.RunwayVisualRange_minimum10m_mean1m_3 = Val(lvalue)
            Case Parameters.RunwayVisualRange_maximum10m_mean1m_3
                Me.RunwayVisualRange_maximum10m_mean1m_3 = Val(lvalue)
            Case Parameters.RunwayVisualRange_current_3
                Me.RunwayVisualRange_current_3 = Val(lvalue)
            Case Parameters.RunwayVisualRange_minimumDeviceRange_3
                Me.RunwayVisualRange_minimumDeviceRange_3 = Val(lvalue)
            Case Parameters.RunwayVisualRange_maximumDeviceRange_3
                Me.RunwayVisualRange_maximumDeviceRange_3 = Val(lvalue)

            Case Parameters.RunwayNumber_4
                Me.RunwayNumber_4 = CStr(lvalue).Trim
            Case Parameters.RunwayParallelCode_4
                If TypeOf lvalue Is String Then
                    Me.RunwayParallelCode_4 = (Array.FindIndex(Of String)("C,CENTER,CENTRE,L,LEFT,LFET,R,RIGHT,RIGHT,LL,LLEFT,LFETLEFT,RR,RRIGHT,RIGHTRIGHT".Split(","c), Function(st As String) st = CStr(lvalue).Trim.ToUpper) + 3) \ 3 - 1
                Else
                    Me.RunwayParallelCode_4 = lvalue
                End If
            Case Parameters.RunwayVisualRange_mean1st5m_4
                Me.RunwayVisualRange_mean1st5m_4 = Val(lvalue)
            Case Parameters.RunwayVisualRange_mean2nd5m_4
                Me.RunwayVisualRange_mean2nd5m_4 = Val(lvalue)
            Case Parameters.RunwayVisualRange_mean10m_4
                Me.RunwayVisualRange_mean10m_4 = Val(lvalue)
            Case Parameters.RunwayVisualRange_minimum10m_mean1m_4
                Me.RunwayVisualRange_minimum10m_mean1m_4 = Val(lvalue)
            Case Parameters.RunwayVisualRange_maximum10m_mean1m_4
                Me.RunwayVisualRange_maximum10m_mean1m_4 = Val(lvalue)
            Case Parameters.RunwayVisualRange_current_4
                Me.RunwayVisualRange_current_4 = Val(lvalue)
            Case Parameters.RunwayVisualRange_minimumDeviceRange_4
                Me.RunwayVisualRange_minimumDeviceRange_4 = Val(lvalue)
            Case Parameters.RunwayVisualRange_maximumDeviceRange_4
                Me.RunwayVisualRange_maximumDeviceRange_4 = Val(lvalue)

            Case Parameters.ObservedWeather_1
                If TypeOf lvalue Is String Then
                    ' Strings longer than two characters go to Enum.Parse in upper case. Shorter
                    ' codes are looked up in a list of code,value pairs, and (index \ 2) * 2 + 1
                    ' picks the value slot of that pair. "RA" sits at index 24, so slot 25 holds
                    ' 72, PRECIPITATION_Rain_RA. A code sets one component only; a combination
                    ' such as 97 has to be passed as a number.
                    If CStr(lvalue).Trim.Length > 2 Then
                        Me.ObservedWeather_1 = [Enum].Parse(GetType(Weather), CStr(lvalue).Trim.ToUpper)
                    Else
                        Me.ObservedWeather_1 = Val("-,1,+,2,VC,3,MI,4,BC,8,PR,12,DR,16,BL,20,SH,24,TS,28,FZ,32,DZ,36,RA,72,SN,144,SG,288,IC,576,PL,1152,GR,2304,GS,4608,UP,9216,BR,18432,FG,36864,FU,55296,VA,73728,DU,92160,SA,110592,HZ,129024,PO,147456,SQ,165888,FC,184320,SS,202752,DS,221184".Split(","c)((Array.FindIndex(Of String)("-,1,+,2,VC,3,MI,4,BC,8,PR,12,DR,16,BL,20,SH,24,TS,28,FZ,32,DZ,36,RA,72,SN,144,SG,288,IC,576,PL,1152,GR,2304,GS,4608,UP,9216,BR,18432,FG,36864,FU,55296,VA,73728,DU,92160,SA,110592,HZ,129024,PO,147456,SQ,165888,FC,184320,SS,202752,DS,221184".Split(","c), Function(st As String) st = CStr(lvalue).Trim.ToUpper) \ 2) * 2 + 1))
                    End If
                Else
                    Me.ObservedWeather_1 = lvalue
                End If
            Case Parameters.ObservedWeather_2
                If TypeOf lvalue Is String Then
                    If CStr(lvalue).Trim.Length > 2 Then
                        Me.ObservedWeather_2 = [Enum].Parse(GetType(Weather), CStr(lvalue).Trim.ToUpper)
                    Else
                        ' Same code,value pair lookup as for the first weather slot, e.g. "+" at
                        ' index 2 reads slot 3 and gives 2, heavy intensity.
                        Me.ObservedWeather_2 = Val("-,1,+,2,VC,3,MI,4,BC,8,PR,12,DR,16,BL,20,SH,24,TS,28,FZ,32,DZ,36,RA,72,SN,144,SG,288,IC,576,PL,1152,GR,2304,GS,4608,UP,9216,BR,18432,FG,36864,FU,55296,VA,73728,DU,92160,SA,110592,HZ,129024,PO,147456,SQ,165888,FC,184320,SS,202752,DS,221184".Split(","c)((Array.FindIndex(Of String)("-,1,+,2,VC,3,MI,4,BC,8,PR,12,DR,16,BL,20,SH,24,TS,28,FZ,32,DZ,36,RA,72,SN,144,SG,288,IC,576,PL,1152,GR,2304,GS,4608,UP,9216,BR,18432,FG,36864,FU,55296,VA,73728,DU,92160,SA,110592,HZ,129024,PO,147456,SQ,165888,FC,184320,SS,202752,DS,221184".Split(","c), Function(st As String) st = CStr(lvalue).Trim.ToUpper) \ 2) * 2 + 1))
                    End If
                Else
                    Me.ObservedWeather_2 = lvalue
                End If
            Case Parameters.ObservedWeather_3
                If TypeOf lvalue Is String Then
                    If CStr(lvalue).Trim.Length > 2 Then
                        Me.ObservedWeather_3 = [Enum].Parse(GetType(Weather), CStr(lvalue).Trim.ToUpper)
                    Else
                        Me.ObservedWeather_3 = Val("-,1,+,2,VC,3,MI,4,BC,8,PR,12,DR,16,BL,20,SH,24,TS,28,FZ,32,DZ,36,RA,72,SN,144,SG,288,IC,576,PL,1152,GR,2304,GS,4608,UP,9216,BR,18432,FG,36864,FU,55296,VA,73728,DU,92160,SA,110592,HZ,129024,PO,147456,SQ,165888,FC,184320,SS,202752,DS,221184".Split(","c)((Array.FindIndex(Of String)("-,1,+,2,VC,3,MI,4,BC,8,PR,12,DR,16,BL,20,SH,24,TS,28,FZ,32,DZ,36,RA,72,SN,144,SG,288,IC,576,PL,1152,GR,2304,GS,4608,UP,9216,BR,18432,FG,36864,FU,55296,VA,73728,DU,92160,SA,110592,HZ,129024,PO,147456,SQ,165888,FC,184320,SS,202752,DS,221184".Split(","c), Function(st As String) st = CStr(lvalue).Trim.ToUpper) \ 2) * 2 + 1))
                    End If
                Else
                    Me.ObservedWeather_3 = lvalue
                End If

            Case Parameters.CloudAmount_1
                If TypeOf lvalue Is String Then
                    ' A code is stored as the least oktas it stands for (FEW 1, SCT 3, BKN 5, OVC 8),
                    ' since _clouds reads oktas; an unknown code gives NOT_SET.
                    If CStr(lvalue).Trim.Length > 3 Then
                        Me.CloudAmount_1 = [Enum].Parse(GetType(CloudAmounts), CStr(lvalue).Trim.ToUpper)
                    Else
                        Me.CloudAmount_1 = Choose(2 + Array.FindIndex(Of String)("FEW,SCT,BKN,OVC".Split(","c), Function(st As String) st = CStr(lvalue).Trim.ToUpper), -1, 1, 3, 5, 8)
                    End If
                Else
                    Me.CloudAmount_1 = lvalue
                End If
            Case Parameters.CloudHeight_1
                Me.CloudHeight_1 = Val(lvalue)
            Case Parameters.CloudAmount_2
                If TypeOf lvalue Is String Then
                    If CStr(lvalue).Trim.Length > 3 Then
                        Me.CloudAmount_2 = [Enum].Parse(GetType(CloudAmounts), CStr(lvalue).Trim.ToUpper)
                    Else
                        ' Same okta mapping as the first layer, e.g. "SCT" gives 3 and "OVC" gives
                        ' 8.
                        Me.CloudAmount_2 = Choose(2 + Array.FindIndex(Of String)("FEW,SCT,BKN,OVC".Split(","c), Function(st As String) st = CStr(lvalue).Trim.ToUpper), -1, 1, 3, 5, 8)
                    End If
                Else
                    Me.CloudAmount_2 = lvalue
                End If
            Case Parameters.CloudHeight_2
                Me.CloudHeight_2 = Val(lvalue)
            Case Parameters.CloudAmount_3
                If TypeOf lvalue Is String Then
                    If CStr(lvalue).Trim.Length > 3 Then
                        Me.CloudAmount_3 = [Enum].Parse(GetType(CloudAmounts), CStr(lvalue).Trim.ToUpper)
                    Else
                        Me.CloudAmount_3 = Choose(2 + Array.FindIndex(Of String)("FEW,SCT,BKN,OVC".Split(","c), Function(st As String) st = CStr(lvalue).Trim.ToUpper), -1, 1, 3, 5, 8)
                    End If
                Else
                    Me.CloudAmount_3 = lvalue
                End If
            Case Parameters.CloudHeight_3
                Me.CloudHeight_3 = Val(lvalue)
            Case Parameters.AdditionalCloudGroup_CB_or_TCU_amount_1
                If TypeOf lvalue Is String Then
                    If CStr(lvalue).Trim.Length > 3 Then
                        Me.AdditionalCloudGroup_CB_or_TCU_amount_1 = [Enum].Parse(GetType(CloudAmounts), CStr(lvalue).Trim.ToUpper)
                    Else
                        Me.AdditionalCloudGroup_CB_or_TCU_amount_1 = Choose(2 + Array.FindIndex(Of String)("FEW,SCT,BKN,OVC".Split(","c), Function(st As String) st = CStr(lvalue).Trim.ToUpper), -1, 1, 3, 5, 8)
                    End If
                Else
                    Me.AdditionalCloudGroup_CB_or_TCU_amount_1 = lvalue
                End If
            Case Parameters.AdditionalCloudGroup_CB_or_TCU_type_1
                If TypeOf lvalue Is String Then
                    ' "CB" gives 1 and "TCU" gives 2. An unknown string gives 0, which is neither
                    ' a member nor NOT_SET; _clouds then adds no suffix and keeps the entry like a
                    ' CB/TCU layer.
                    Me.AdditionalCloudGroup_CB_or_TCU_type_1 = 1 + Array.FindIndex(Of String)("CB,TCU".Split(","c), Function(st As String) st = CStr(lvalue).Trim.ToUpper)
                Else
                    Me.AdditionalCloudGroup_CB_or_TCU_type_1 = lvalue
                End If
            Case Parameters.AdditionalCloudGroup_CB_or_TCU_height_1
                Me.AdditionalCloudGroup_CB_or_TCU_height_1 = Val(lvalue)
            Case Parameters.AdditionalCloudGroup_CB_or_TCU_amount_2
                If TypeOf lvalue Is String Then
                    If CStr(lvalue).Trim.Length > 3 Then
                        Me.AdditionalCloudGroup_CB_or_TCU_amount_2 = [Enum].Parse(GetType(CloudAmounts), CStr(lvalue).Trim.ToUpper)
                    Else
                        Me.AdditionalCloudGroup_CB_or_TCU_amount_2 = Choose(2 + Array.FindIndex(Of String)("FEW,SCT,BKN,OVC".Split(","c), Function(st As String) st = CStr(lvalue).Trim.ToUpper), -1, 1, 3, 5, 8)
                    End If
                Else
                    Me.AdditionalCloudGroup_CB_or_TCU_amount_2 = lvalue
                End If
            Case Parameters.AdditionalCloudGroup_CB_or_TCU_type_2
                If TypeOf lvalue Is String Then
                    Me.AdditionalCloudGroup_CB_or_TCU_type_2 = 1 + Array.FindIndex(Of String)("CB,TCU".Split(","c), Function(st As String) st = CStr(lvalue).Trim.ToUpper)
                Else
                    Me.AdditionalCloudGroup_CB_or_TCU_type_2 = lvalue
                End If
            Case Parameters.AdditionalCloudGroup_CB_or_TCU_height_2
                Me.AdditionalCloudGroup_CB_or_TCU_height_2 = Val(lvalue)
            Case Parameters.IsNSC_noSignificantCloud
                Me.IsNSC_noSignificantCloud = lvalue
            Case Parameters.IsSKC_skyClear
                Me.IsSKC_skyClear = lvalue
            Case Parameters.IsNCD_noCloudDetected
                Me.IsNCD_noCloudDetected = lvalue
            Case Parameters.IsSkyObscured
                Me.IsSkyObscured = lvalue
            Case Parameters.VerticalVisibility
                ' Passed straight through, so the -1 and -2 codes that GenerateReport tells apart
                ' can both be set here.
                Me.VerticalVisibility = Val(lvalue)
            Case Parameters.HighestMinimumSectorAltitude
                Me.HighestMinimumSectorAltitude = Val(lvalue)
            Case Parameters.IsCAVOK
                Me.IsCAVOK = lvalue

            Case Parameters.AirTemperature
                ' The rounding to one decimal happens in the property setters, not here.
                Me.AirTemperature = Val(lvalue)
            Case Parameters.DewPoint
                Me.DewPoint = Val(lvalue)
            Case Parameters.QNH_pressure
                Me.QNH_Pressure = Val(lvalue)
            Case Parameters.QNH_pressure_Inch
                Me.QNH_Pressure_Inch = Val(lvalue)

            Case Parameters.RecentWeather_1
                If TypeOf lvalue Is String Then
                    If CStr(lvalue).Trim.Length > 2 Then
                        Me.RecentWeather_1 = [Enum].Parse(GetType(Weather), CStr(lvalue).Trim.ToUpper)
                    Else
                        Me.RecentWeather_1 = Val("-,1,+,2,VC,3,MI,4,BC,8,PR,12,DR,16,BL,20,SH,24,TS,28,FZ,32,DZ,36,RA,72,SN,144,SG,288,IC,576,PL,1152,GR,2304,GS,4608,UP,9216,BR,18432,FG,36864,FU,55296,VA,73728,DU,92160,SA,110592,HZ,129024,PO,147456,SQ,165888,FC,184320,SS,202752,DS,221184".Split(","c)((Array.FindIndex(Of String)("-,1,+,2,VC,3,MI,4,BC,8,PR,12,DR,16,BL,20,SH,24,TS,28,FZ,32,DZ,36,RA,72,SN,144,SG,288,IC,576,PL,1152,GR,2304,GS,4608,UP,9216,BR,18432,FG,36864,FU,55296,VA,73728,DU,92160,SA,110592,HZ,129024,PO,147456,SQ,165888,FC,184320,SS,202752,DS,221184".Split(","c), Function(st As String) st = CStr(lvalue).Trim.ToUpper) \ 2) * 2 + 1))
                    End If
                Else
                    Me.RecentWeather_1 = lvalue
                End If
            Case Parameters.RecentWeather_2
                If TypeOf lvalue Is String Then
                    If CStr(lvalue).Trim.Length > 2 Then
                        Me.RecentWeather_2 = [Enum].Parse(GetType(Weather), CStr(lvalue).Trim.ToUpper)
                    Else
                        Me.RecentWeather_2 = Val("-,1,+,2,VC,3,MI,4,BC,8,PR,12,DR,16,BL,20,SH,24,TS,28,FZ,32,DZ,36,RA,72,SN,144,SG,288,IC,576,PL,1152,GR,2304,GS,4608,UP,9216,BR,18432,FG,36864,FU,55296,VA,73728,DU,92160,SA,110592,HZ,129024,PO,147456,SQ,165888,FC,184320,SS,202752,DS,221184".Split(","c)((Array.FindIndex(Of String)("-,1,+,2,VC,3,MI,4,BC,8,PR,12,DR,16,BL,20,SH,24,TS,28,FZ,32,DZ,36,RA,72,SN,144,SG,288,IC,576,PL,1152,GR,2304,GS,4608,UP,9216,BR,18432,FG,36864,FU,55296,VA,73728,DU,92160,SA,110592,HZ,129024,PO,147456,SQ,165888,FC,184320,SS,202752,DS,221184".Split(","c), Function(st As String) st = CStr(lvalue).Trim.ToUpper) \ 2) * 2 + 1))
                    End If
                Else
                    Me.RecentWeather_2 = lvalue
                End If
            Case Parameters.RecentWeather_3
                If TypeOf lvalue Is String Then
                    If CStr(lvalue).Trim.Length > 2 Then
                        Me.RecentWeather_3 = [Enum].Parse(GetType(Weather), CStr(lvalue).Trim.ToUpper)
                    Else
                        Me.RecentWeather_3 = Val("-,1,+,2,VC,3,MI,4,BC,8,PR,12,DR,16,BL,20,SH,24,TS,28,FZ,32,DZ,36,RA,72,SN,144,SG,288,IC,576,PL,1152,GR,2304,GS,4608,UP,9216,BR,18432,FG,36864,FU,55296,VA,73728,DU,92160,SA,110592,HZ,129024,PO,147456,SQ,165888,FC,184320,SS,202752,DS,221184".Split(","c)((Array.FindIndex(Of String)("-,1,+,2,VC,3,MI,4,BC,8,PR,12,DR,16,BL,20,SH,24,TS,28,FZ,32,DZ,36,RA,72,SN,144,SG,288,IC,576,PL,1152,GR,2304,GS,4608,UP,9216,BR,18432,FG,36864,FU,55296,VA,73728,DU,92160,SA,110592,HZ,129024,PO,147456,SQ,165888,FC,184320,SS,202752,DS,221184".Split(","c), Function(st As String) st = CStr(lvalue).Trim.ToUpper) \ 2) * 2 + 1))
                    End If
                Else
                    Me.RecentWeather_3 = lvalue
                End If

            Case Parameters.WindShearRunwayNumber_1
                Me.WindShearRunwayNumber_1 = CStr(lvalue).Trim
            Case Parameters.WindShearRunwayParallelCode_1
                If TypeOf lvalue Is String Then
                    Me.WindShearRunwayParallelCode_1 = (Array.FindIndex(Of String)("C,CENTER,CENTRE,L,LEFT,LFET,R,RIGHT,RIGHT,LL,LLEFT,LFETLEFT,RR,RRIGHT,RIGHTRIGHT".Split(","c), Function(st As String) st = CStr(lvalue).Trim.ToUpper) + 3) \ 3 - 1
                Else
                    Me.WindShearRunwayParallelCode_1 = lvalue
                End If
            Case Parameters.WindShearRunwayNumber_2
                Me.WindShearRunwayNumber_2 = CStr(lvalue).Trim
            Case Parameters.WindShearRunwayParallelCode_2
                If TypeOf lvalue Is String Then
                    Me.WindShearRunwayParallelCode_2 = (Array.FindIndex(Of String)("C,CENTER,CENTRE,L,LEFT,LFET,R,RIGHT,RIGHT,LL,LLEFT,LFETLEFT,RR,RRIGHT,RIGHTRIGHT".Split(","c), Function(st As String) st = CStr(lvalue).Trim.ToUpper) + 3) \ 3 - 1
                Else
                    Me.WindShearRunwayParallelCode_2 = lvalue
                End If

            Case Parameters.WindShearRunwayNumber_3
                Me.WindShearRunwayNumber_3 = CStr(lvalue).Trim
            Case Parameters.WindShearRunwayParallelCode_3
                If TypeOf lvalue Is String Then
                    Me.WindShearRunwayParallelCode_3 = (Array.FindIndex(Of String)("C,CENTER,CENTRE,L,LEFT,LFET,R,RIGHT,RIGHT,LL,LLEFT,LFETLEFT,RR,RRIGHT,RIGHTRIGHT".Split(","c), Function(st As String) st = CStr(lvalue).Trim.ToUpper) + 3) \ 3 - 1
                Else
                    Me.WindShearRunwayParallelCode_3 = lvalue
                End If

            Case Parameters.WindShearRunwayNumber_4
                Me.WindShearRunwayNumber_4 = CStr(lvalue).Trim
            Case Parameters.WindShearRunwayParallelCode_4
                If TypeOf lvalue Is String Then
                    Me.WindShearRunwayParallelCode_4 = (Array.FindIndex(Of String)("C,CENTER,CENTRE,L,LEFT,LFET,R,RIGHT,RIGHT,LL,LLEFT,LFETLEFT,RR,RRIGHT,RIGHTRIGHT".Split(","c), Function(st As String) st = CStr(lvalue).Trim.ToUpper) + 3) \ 3 - 1
                Else
                    Me.WindShearRunwayParallelCode_4 = lvalue
                End If

            Case Parameters.IsWSALLRWY_windShearInAllRunways
                Me.IsWSALLRWY_windShearInAllRunways = lvalue

            Case Parameters.SeaTemperature
                ' Rounded to whole degrees here, before the setter's own one-decimal rounding.
                Me.SeaTemperature = MyMath.round(Val(lvalue), 0, CType(2, MidpointRounding))
            Case Parameters.SeaState
                If TypeOf lvalue Is String Then
                    ' Enum.Parse accepts a member name or a number as text and throws on anything
                    ' else. The text is not upper-cased, so a name must match the member exactly.
                    Me.SeaState = [Enum].Parse(GetType(SeaStates), CStr(lvalue).Trim)
                Else
                    Me.SeaState = lvalue
                End If

            Case Parameters.StateOfRunwayNumber_1
                Me.StateOfRunwayNumber_1 = CStr(lvalue).Trim
            Case Parameters.StateOfRunwayParallelCode_1
                If TypeOf lvalue Is String Then
                    Me.StateOfRunwayParallelCode_1 = (Array.FindIndex(Of String)("C,CENTER,CENTRE,L,LEFT,LFET,R,RIGHT,RIGHT,LL,LLEFT,LFETLEFT,RR,RRIGHT,RIGHTRIGHT".Split(","c), Function(st As String) st = CStr(lvalue).Trim.ToUpper) + 3) \ 3 - 1
                Else
                    Me.StateOfRunwayParallelCode_1 = lvalue
                End If
            Case Parameters.StateOfRunwayDeposit_1
                If TypeOf lvalue Is String Then
                    Me.StateOfRunwayDeposit_1 = [Enum].Parse(GetType(RunwayDeposits), CStr(lvalue).Trim)
                Else
                    Me.StateOfRunwayDeposit_1 = lvalue
                End If
            Case Parameters.StateOfRunwayContamination_1
                If TypeOf lvalue Is String Then
                    Me.StateOfRunwayContamination_1 = [Enum].Parse(GetType(ExtendOfRunwayContamination), CStr(lvalue).Trim)
                Else
                    Me.StateOfRunwayContamination_1 = lvalue
                End If
            Case Parameters.StateOfRunwayDepthOfDeposit_under100mm_1
                ' Val reads the depth as a decimal number, so "2.5" is stored as 2.5 in this
                ' Single.
                Me.StateOfRunwayDepthOfDeposit_under100mm_1 = Val(lvalue)
            Case Parameters.StateOfRunwayDepthOfDeposit_over100mm_1
                If TypeOf lvalue Is String Then
                    Me.StateOfRunwayDepthOfDeposit_over100mm_1 = [Enum].Parse(GetType(DepthOfDeposit_over100mm), CStr(lvalue).Trim)
                Else
                    Me.StateOfRunwayDepthOfDeposit_over100mm_1 = lvalue
                End If
            Case Parameters.StateOfRunwayFrictionCoefficient_1
                Me.StateOfRunwayFrictionCoefficient_1 = Val(lvalue)
            Case Parameters.StateOfRunwayBrakingAction_1
                If TypeOf lvalue Is String Then
                    Me.StateOfRunwayBrakingAction_1 = [Enum].Parse(GetType(RunwayBrakingActions), CStr(lvalue).Trim)
                Else
                    Me.StateOfRunwayBrakingAction_1 = lvalue
                End If
            Case Parameters.StateOfRunway_isSNOCLO_snowClosed_1
                Me.StateOfRunway_isSNOCLO_snowClosed_1 = lvalue
            Case Parameters.StateOfRunway_isCLRD_cleared_1
                Me.StateOfRunway_isCLRD_cleared_1 = lvalue

            Case Parameters.StateOfRunwayNumber_2
                Me.StateOfRunwayNumber_2 = CStr(lvalue).Trim
            Case Parameters.StateOfRunwayParallelCode_2
                If TypeOf lvalue Is String Then
                    Me.StateOfRunwayParallelCode_2 = (Array.FindIndex(Of String)("C,CENTER,CENTRE,L,LEFT,LFET,R,RIGHT,RIGHT,LL,LLEFT,LFETLEFT,RR,RRIGHT,RIGHTRIGHT".Split(","c), Function(st As String) st = CStr(lvalue).Trim.ToUpper) + 3) \ 3 - 1
                Else
                    Me.StateOfRunwayParallelCode_2 = lvalue
                End If
            Case Parameters.StateOfRunwayDeposit_2
                If TypeOf lvalue Is String Then
                    Me.StateOfRunwayDeposit_2 = [Enum].Parse(GetType(RunwayDeposits), CStr(lvalue).Trim)
                Else
                    Me.StateOfRunwayDeposit_2 = lvalue
                End If
            Case Parameters.StateOfRunwayContamination_2
                If TypeOf lvalue Is String Then
                    Me.StateOfRunwayContamination_2 = [Enum].Parse(GetType(ExtendOfRunwayContamination), CStr(lvalue).Trim)
                Else
                    Me.StateOfRunwayContamination_2 = lvalue
                End If
            Case Parameters.StateOfRunwayDepthOfDeposit_under100mm_2
                Me.StateOfRunwayDepthOfDeposit_under100mm_2 = Val(lvalue)
            Case Parameters.StateOfRunwayDepthOfDeposit_over100mm_2
                If TypeOf lvalue Is String Then
                    Me.StateOfRunwayDepthOfDeposit_over100mm_2 = [Enum].Parse(GetType(DepthOfDeposit_over100mm), CStr(lvalue).Trim)
                Else
                    Me.StateOfRunwayDepthOfDeposit_over100mm_2 = lvalue
                End If
            Case Parameters.StateOfRunwayFrictionCoefficient_2
                Me.StateOfRunwayFrictionCoefficient_2 = Val(lvalue)
            Case Parameters.StateOfRunwayBrakingAction_2
                If TypeOf lvalue Is String Then
                    Me.StateOfRunwayBrakingAction_2 = [Enum].Parse(GetType(RunwayBrakingActions), CStr(lvalue).Trim)
                Else
                    Me.StateOfRunwayBrakingAction_2 = lvalue
                End If
            Case Parameters.StateOfRunway_isSNOCLO_snowClosed_2
                Me.StateOfRunway_isSNOCLO_snowClosed_2 = lvalue
            Case Parameters.StateOfRunway_isCLRD_cleared_2
                Me.StateOfRunway_isCLRD_cleared_2 = lvalue


            Case Parameters.StateOfRunwayNumber_3
                Me.StateOfRunwayNumber_3 = CStr(lvalue).Trim
            Case Parameters.StateOfRunwayParallelCode_3
                If TypeOf lvalue Is String Then
                    Me.StateOfRunwayParallelCode_3 = (Array.FindIndex(Of String)("C,CENTER,CENTRE,L,LEFT,LFET,R,RIGHT,RIGHT,LL,LLEFT,LFETLEFT,RR,RRIGHT,RIGHTRIGHT".Split(","c), Function(st As String) st = CStr(lvalue).Trim.ToUpper) + 3) \ 3 - 1
                Else
                    Me.StateOfRunwayParallelCode_3 = lvalue
                End If
            Case Parameters.StateOfRunwayDeposit_3
                If TypeOf lvalue Is String Then
                    Me.StateOfRunwayDeposit_3 = [Enum].Parse(GetType(RunwayDeposits), CStr(lvalue).Trim)
                Else
                    Me.StateOfRunwayDeposit_3 = lvalue
                End If
            Case Parameters.StateOfRunwayContamination_3
                If TypeOf lvalue Is String Then
                    Me.StateOfRunwayContamination_3 = [Enum].Parse(GetType(ExtendOfRunwayContamination), CStr(lvalue).Trim)
                Else
                    Me.StateOfRunwayContamination_3 = lvalue
                End If
            Case Parameters.StateOfRunwayDepthOfDeposit_under100mm_3
                Me.StateOfRunwayDepthOfDeposit_under100mm_3 = Val(lvalue)
            Case Parameters.StateOfRunwayDepthOfDeposit_over100mm_3
                If TypeOf lvalue Is String Then
                    Me.StateOfRunwayDepthOfDeposit_over100mm_3 = [Enum].Parse(GetType(DepthOfDeposit_over100mm), CStr(lvalue).Trim)
                Else
                    Me.StateOfRunwayDepthOfDeposit_over100mm_3 = lvalue
                End If
            Case Parameters.StateOfRunwayFrictionCoefficient_3
                Me.StateOfRunwayFrictionCoefficient_3 = Val(lvalue)
            Case Parameters.StateOfRunwayBrakingAction_3
                If TypeOf lvalue Is String Then
                    Me.StateOfRunwayBrakingAction_3 = [Enum].Parse(GetType(RunwayBrakingActions), CStr(lvalue).Trim)
                Else
                    Me.StateOfRunwayBrakingAction_3 = lvalue
                End If
            Case Parameters.StateOfRunway_isSNOCLO_snowClosed_3
                Me.StateOfRunway_isSNOCLO_snowClosed_3 = lvalue
            Case Parameters.StateOfRunway_isCLRD_cleared_3
                Me.StateOfRunway_isCLRD_cleared_3 = lvalue


            Case Parameters.StateOfRunwayNumber_4
                Me.StateOfRunwayNumber_4 = CStr(lvalue).Trim
            Case Parameters.StateOfRunwayParallelCode_4
                If TypeOf lvalue Is String Then
                    Me.StateOfRunwayParallelCode_4 = (Array.FindIndex(Of String)("C,CENTER,CENTRE,L,LEFT,LFET,R,RIGHT,RIGHT,LL,LLEFT,LFETLEFT,RR,RRIGHT,RIGHTRIGHT".Split(","c), Function(st As String) st = CStr(lvalue).Trim.ToUpper) + 3) \ 3 - 1
                Else
                    Me.StateOfRunwayParallelCode_4 = lvalue
                End If
            Case Parameters.StateOfRunwayDeposit_4
                If TypeOf lvalue Is String Then
                    Me.StateOfRunwayDeposit_4 = [Enum].Parse(GetType(RunwayDeposits), CStr(lvalue).Trim)
                Else
                    Me.StateOfRunwayDeposit_4 = lvalue
                End If
            Case Parameters.StateOfRunwayContamination_4
                If TypeOf lvalue Is String Then
                    Me.StateOfRunwayContamination_4 = [Enum].Parse(GetType(ExtendOfRunwayContamination), CStr(lvalue).Trim)
                Else
                    Me.StateOfRunwayContamination_4 = lvalue
                End If
            Case Parameters.StateOfRunwayDepthOfDeposit_under100mm_4
                Me.StateOfRunwayDepthOfDeposit_under100mm_4 = Val(lvalue)
            Case Parameters.StateOfRunwayDepthOfDeposit_over100mm_4
                If TypeOf lvalue Is String Then
                    Me.StateOfRunwayDepthOfDeposit_over100mm_4 = [Enum].Parse(GetType(DepthOfDeposit_over100mm), CStr(lvalue).Trim)
                Else
                    Me.StateOfRunwayDepthOfDeposit_over100mm_4 = lvalue
                End If
            Case Parameters.StateOfRunwayFrictionCoefficient_4
                Me.StateOfRunwayFrictionCoefficient_4 = Val(lvalue)
            Case Parameters.StateOfRunwayBrakingAction_4
                If TypeOf lvalue Is String Then
                    Me.StateOfRunwayBrakingAction_4 = [Enum].Parse(GetType(RunwayBrakingActions), CStr(lvalue).Trim)
                Else
                    Me.StateOfRunwayBrakingAction_4 = lvalue
                End If
            Case Parameters.StateOfRunway_isSNOCLO_snowClosed_4
                Me.StateOfRunway_isSNOCLO_snowClosed_4 = lvalue
            Case Parameters.StateOfRunway_isCLRD_cleared_4
                Me.StateOfRunway_isCLRD_cleared_4 = lvalue


            Case Parameters.IsNOSIG_noSignificantChanges
                Me.IsNOSIG_noSignificantChanges = lvalue
            Case Parameters.RMK
                ' RMK, like the text fields below, is stored as given without trimming.
                Me.RMK = lvalue


            Case Parameters.ObservedWeather_Text
                ' These texts go into the report unchanged; as noted at the top of this method,
                ' blank input never reaches these assignments.
                Me.ObservedWeather_Text = lvalue
            Case Parameters.RecentWeather_Text
                Me.RecentWeather_Text = lvalue
            Case Parameters.RVR_Text
                Me.RVR_Text = lvalue
            Case Parameters.WindShear_Text
                Me.WindShear_Text = lvalue
            Case Parameters.RunwayState_Text
                Me.RunwayState_Text = lvalue

        End Select

    End Sub


End Class
