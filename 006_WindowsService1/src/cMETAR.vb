' Builds the text of one METAR or SPECI weather report from fields that hold a single observation.
' Callers fill the fields through the typed properties or through SetParameter, which takes a
' Parameters key and a loosely typed value. SetParameter drops sentinel, blank or out-of-range
' input and turns codes such as RA, SCT or L into enum numbers. GenerateReport then writes the
' groups in report order, using AddWeather for present weather and _clouds for layers, and writes
' the pressure to the log. GenerateReport also sets the CAVOK, NSC, SKC and sky-obscured flags as
' it decides them and never clears them, so they carry into later calls on the same object. Unset
' values are held as -1, -9999 or NOT_SET and are written as slashes.
Imports WindowsService1.MDL_Main
''' <summary>
''' One instance holds one observation. No method in the class resets the fields, so an instance
''' reused for a new report keeps every value that is not set again, including any flag that
''' GenerateReport raised on an earlier call.
''' </summary>
Public Class cMETAR
    ''' <summary>
    ''' Title.ToString supplies the first word of the report, so the member names are the literal
    ''' report words. SetParameter picks SPECI for any text containing SP or for the number 1, and
    ''' METAR for everything else.
    ''' </summary>
    Public Enum Titles
        METAR
        SPECI
    End Enum

    ''' <summary>
    ''' The declared order KMH, KT, MPS, giving 0, 1 and 2, is relied on twice. GenerateReport picks
    ''' conversion factors and calm limits with Choose(_speedUnit + 1, ...), and SetParameter maps
    ''' the plain numbers 0, 1 and 2 to these members. The member name is also written as the unit
    ''' suffix that ends the wind group, for example KT.
    ''' </summary>
    Public Enum SpeedUnits
        KMH
        KT
        MPS
    End Enum

    ''' <summary>
    ''' A value is a sum of up to four parts that AddWeather takes apart again: an intensity or
    ''' proximity part from 0 to 3, a descriptor that is a multiple of 4 up to 32, any set of
    ''' precipitation codes at 36 times a power of two, and at most one obscuration or other
    ''' phenomenon as a multiple of 18432. Example: light showers of rain are 1 + 24 + 72 = 97,
    ''' which AddWeather writes as -SHRA. Sums with no matching member name are still legal values
    ''' of the enum.
    ''' </summary>
    Public Enum Weather
        ''' <summary>
        ''' NOT_SET is the only negative value. AddWeather writes nothing for it, and GenerateReport
        ''' reads a NOT_SET first slot as no observed weather at all.
        ''' </summary>
        NOT_SET = -1
        ''' <summary>
        ''' These four are read back as value Mod 4: 0 adds no sign, 1 adds -, 2 adds + and 3 adds
        ''' VC. A stored value of exactly 0 passes AddWeather's check and adds only a space.
        ''' </summary>
        INTENSITY_Moderate_noSign = 0
        INTENSITY_Light_minusSign = 1
        INTENSITY_Heavy_plusSign = 2
        PROXIMITY_InTheVicinity_VC = 3

        ''' <summary>
        ''' Descriptors step by 4 from 4 to 32, so (value Mod 36) \ 4 * 4 recovers the descriptor
        ''' without disturbing the intensity held in the lowest two units. Only one descriptor can
        ''' be represented, since the sum of two equals a third.
        ''' </summary>
        DESCRIPTOR_Shallow_MI = 4
        DESCRIPTOR_Patches_BC = 8
        DESCRIPTOR_Partial_PR = 12
        DESCRIPTOR_LowDrifting_DR = 16
        DESCRIPTOR_Blowing_BL = 20
        DESCRIPTOR_Shower_SH = 24
        DESCRIPTOR_Thunderstorm_TS = 28
        DESCRIPTOR_Freezing_FZ = 32

        ''' <summary>
        ''' Each precipitation code is 36 times a distinct power of two from 2^0 to 2^8, so several
        ''' may be added and (value Mod 18432) \ 36 gives back a bit mask. All nine together make 36
        ''' * 511 = 18396, which stays below 18432. Example: rain with snow is 72 + 144 = 216, mask
        ''' 6, written RASN.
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
        ''' Obscurations are 18432 times 1 to 7 and are read back with value \ 18432, so only one
        ''' can be held in a value; adding two would read back as a single different member.
        ''' </summary>
        OBSCURATION_Mist_BR = 18432
        OBSCURATION_Fog_FG = 36864
        OBSCURATION_Smoke_FU = 55296
        OBSCURATION_VolcanicAsh_VA = 73728
        OBSCURATION_WidespreadDust_DU = 92160
        OBSCURATION_Sand_SA = 110592
        OBSCURATION_Haze_HZ = 129024

        ''' <summary>
        ''' The other phenomena continue the same multiples of 18432, from 8 to 12, so they share
        ''' one place with the obscurations and cannot be combined with them in a single value.
        ''' </summary>
        OTHER_Dust_or_Sand_whirls_PO = 147456
        OTHER_Squalls_SQ = 165888
        OTHER_FunnelClouds_FC = 184320
        OTHER_Sandstorm_SS = 202752
        OTHER_Duststorm_DS = 221184
    End Enum

    ''' <summary>
    ''' _clouds needs the numbers 1 to 4 at writing time, because Choose picks FEW, SCT, BKN or OVC
    ''' by them. The amount fields of this type, however, carry okta counts stored by AddCloudGroup
    ''' and by SetParameter's code lookup, and _clouds turns those counts into these members through
    ''' GetCloudAmount just before writing.
    ''' </summary>
    Public Enum CloudAmounts
        NOT_SET = -1
        Few_FEW = 1
        Scattered_SCT = 2
        Brocken_BKN = 3
        Overcast_OVC = 4
    End Enum

    ''' <summary>
    ''' _clouds recognises CB by the stored number 1 and TCU by 2, and picks the suffix with
    ''' Choose(type + 2, ...), which gives no suffix for -1; plain layers carry -1 in that position.
    ''' SetParameter's text lookup gives 1 for CB and 2 for TCU, matching these numbers.
    ''' </summary>
    Public Enum CloudTypes
        NOT_SET = -1
        CB = 1
        TCU = 2
    End Enum

    ''' <summary>
    ''' SetParameter fills the runway deposit fields from a value of this enum, or from text passed
    ''' to Enum.Parse, which accepts a member name in its exact case or a number written as text and
    ''' throws for anything else.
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
    ''' Set the same way as RunwayDeposits, by value or by an exact member name or number given as
    ''' text. Member names that start with a digit in the wording start with an underscore here, so
    ''' text must include it.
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
    ''' Filled through the property or through SetParameter, either by value or by text that
    ''' Enum.Parse accepts as an exact member name or as a number.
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

    ''' <summary>
    ''' Filled like the other runway state enums: by value, or by text that Enum.Parse accepts as an
    ''' exact member name or a number written as text.
    ''' </summary>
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
    ''' The numbers 0 to 7 follow the order of the paired name list in SetParameter, whose index \ 2
    ''' must land on these values. GenerateReport appends the member name itself after a minimum
    ''' visibility, so the names are the report letters.
    ''' </summary>
    Public Enum EightDirections
        NOT_SET = -1
        N = 0
        NE = 1
        E = 2
        SE = 3
        S = 4
        SW = 5
        W = 6
        NW = 7
    End Enum

    ''' <summary>
    ''' Declared out of numeric order. Code reaches these members by number, so the numbers, not the
    ''' order of the lines, must stay as they are.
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
    ''' GenerateReport writes the number after /S as a single digit, so values stay within 0 to 9;
    ''' Moderate gives /S4.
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
    ''' Keys for SetParameter, one per property or override text, each with its own Select Case arm.
    ''' The numbers are only matched, never used in arithmetic, so a new key needs a number of its
    ''' own and an arm; a key without an arm would be accepted and do nothing.
    ''' </summary>
    Public Enum Parameters
        Title = 1
        IsCorrection = 2
        IsSpecial = 3
        StationID = 4
        IsReplication = 5

        Day = 6
        Hour = 7
        Minute = 8
        IsAuto = 9

        WindDirection = 10
        IsVRB_VariableWindDirection = 11
        WindSpeed_mps = 12
        GustyWindSpeed_mps = 13
        SpeedUnit = 14
        WindDirection_dndndn = 15 'wind direction varying from 
        WindDirection_dxdxdx = 16 'wind direction varying to
        HorisontalVisibility = 17
        IsNDV_noDirectionalVariations = 18
        MinimumVisibility = 19
        MinimumVisibilityDirection = 20
        RunwayNumber_1 = 21
        RunwayParallelCode_1 = 22
        RunwayVisualRange_mean1st5m_1 = 23
        RunwayVisualRange_mean2nd5m_1 = 24
        RunwayVisualRange_mean10m_1 = 25
        RunwayVisualRange_minimum10m_mean1m_1 = 26
        RunwayVisualRange_maximum10m_mean1m_1 = 27
        RunwayVisualRange_current_1 = 28
        RunwayVisualRange_minimumDeviceRange_1 = 29
        RunwayVisualRange_maximumDeviceRange_1 = 30

        RunwayNumber_2 = 31
        RunwayParallelCode_2 = 32
        RunwayVisualRange_mean1st5m_2 = 33
        RunwayVisualRange_mean2nd5m_2 = 34
        RunwayVisualRange_mean10m_2 = 35
        RunwayVisualRange_minimum10m_mean1m_2 = 36
        RunwayVisualRange_maximum10m_mean1m_2 = 37
        RunwayVisualRange_current_2 = 38
        RunwayVisualRange_minimumDeviceRange_2 = 39
        RunwayVisualRange_maximumDeviceRange_2 = 40

        RunwayNumber_3 = 41
        RunwayParallelCode_3 = 42
        RunwayVisualRange_mean1st5m_3 = 43
        RunwayVisualRange_mean2nd5m_3 = 44
        RunwayVisualRange_mean10m_3 = 45
        RunwayVisualRange_minimum10m_mean1m_3 = 46
        RunwayVisualRange_maximum10m_mean1m_3 = 47
        RunwayVisualRange_current_3 = 48
        RunwayVisualRange_minimumDeviceRange_3 = 49
        RunwayVisualRange_maximumDeviceRange_3 = 50

        RunwayNumber_4 = 51
        RunwayParallelCode_4 = 52
        RunwayVisualRange_mean1st5m_4 = 53
        RunwayVisualRange_mean2nd5m_4 = 54
        RunwayVisualRange_mean10m_4 = 55
        RunwayVisualRange_minimum10m_mean1m_4 = 56
        RunwayVisualRange_maximum10m_mean1m_4 = 57
        RunwayVisualRange_current_4 = 58
        RunwayVisualRange_minimumDeviceRange_4 = 59
        RunwayVisualRange_maximumDeviceRange_4 = 60

        ObservedWeather_1 = 61
        ObservedWeather_2 = 62
        ObservedWeather_3 = 63

        CloudAmount_1 = 64
        CloudHeight_1 = 65
        CloudAmount_2 = 66
        CloudHeight_2 = 67
        CloudAmount_3 = 68
        CloudHeight_3 = 69

        AdditionalCloudGroup_CB_or_TCU_amount_1 = 70
        AdditionalCloudGroup_CB_or_TCU_type_1 = 71
        AdditionalCloudGroup_CB_or_TCU_height_1 = 72
        AdditionalCloudGroup_CB_or_TCU_amount_2 = 73
        AdditionalCloudGroup_CB_or_TCU_type_2 = 74
        AdditionalCloudGroup_CB_or_TCU_height_2 = 75

        IsNSC_noSignificantCloud = 76
        IsSKC_skyClear = 77
        IsNCD_noCloudDetected = 78
        IsSkyObscured = 79

        VerticalVisibility = 80 'meters
        HighestMinimumSectorAltitude = 81
        IsCAVOK = 82

        AirTemperature = 83
        DewPoint = 84
        QNH_pressure = 85
        QNH_pressure_Inch = 86

        RecentWeather_1 = 87
        RecentWeather_2 = 88
        RecentWeather_3 = 89

        WindShearRunwayNumber_1 = 90
        WindShearRunwayParallelCode_1 = 91
        WindShearRunwayNumber_2 = 92
        WindShearRunwayParallelCode_2 = 93
        WindShearRunwayNumber_3 = 94
        WindShearRunwayParallelCode_3 = 95
        WindShearRunwayNumber_4 = 96
        WindShearRunwayParallelCode_4 = 97
        IsWSALLRWY_windShearInAllRunways = 98

        SeaTemperature = 99
        SeaState = 100
        StateOfRunwayNumber_1 = 101
        StateOfRunwayParallelCode_1 = 102
        StateOfRunwayDeposit_1 = 103
        StateOfRunwayContamination_1 = 104
        StateOfRunwayDepthOfDeposit_under100mm_1 = 105
        StateOfRunwayDepthOfDeposit_over100mm_1 = 106
        StateOfRunwayFrictionCoefficient_1 = 107
        StateOfRunwayBrakingAction_1 = 108
        StateOfRunway_isSNOCLO_snowClosed_1 = 109
        StateOfRunway_isCLRD_cleared_1 = 110

        StateOfRunwayNumber_2 = 111
        StateOfRunwayParallelCode_2 = 112
        StateOfRunwayDeposit_2 = 113
        StateOfRunwayContamination_2 = 114
        StateOfRunwayDepthOfDeposit_under100mm_2 = 115
        StateOfRunwayDepthOfDeposit_over100mm_2 = 116
        StateOfRunwayFrictionCoefficient_2 = 117
        StateOfRunwayBrakingAction_2 = 118
        StateOfRunway_isSNOCLO_snowClosed_2 = 119
        StateOfRunway_isCLRD_cleared_2 = 120

        StateOfRunwayNumber_3 = 121
        StateOfRunwayParallelCode_3 = 122
        StateOfRunwayDeposit_3 = 123
        StateOfRunwayContamination_3 = 124
        StateOfRunwayDepthOfDeposit_under100mm_3 = 125
        StateOfRunwayDepthOfDeposit_over100mm_3 = 126
        StateOfRunwayFrictionCoefficient_3 = 127
        StateOfRunwayBrakingAction_3 = 128
        StateOfRunway_isSNOCLO_snowClosed_3 = 129
        StateOfRunway_isCLRD_cleared_3 = 130

        StateOfRunwayNumber_4 = 131
        StateOfRunwayParallelCode_4 = 132
        StateOfRunwayDeposit_4 = 133
        StateOfRunwayContamination_4 = 134
        StateOfRunwayDepthOfDeposit_under100mm_4 = 135
        StateOfRunwayDepthOfDeposit_over100mm_4 = 136
        StateOfRunwayFrictionCoefficient_4 = 137
        StateOfRunwayBrakingAction_4 = 138
        StateOfRunway_isSNOCLO_snowClosed_4 = 139
        StateOfRunway_isCLRD_cleared_4 = 140

        IsNOSIG_noSignificantChanges = 141
        RMK = 142
        ObservedWeather_Text = 143
        RecentWeather_Text = 144
        RVR_Text = 145
        WindShear_Text = 146
        RunwayState_Text = 147
    End Enum

#Region "Fields"
    Private _title As Titles = Titles.METAR
    Private _isCorrection As Boolean = False
    Private _isSpecial As Boolean = False
    ''' <summary>
    ''' Nothing means no station. GenerateReport then leaves the station out of the text and sets
    ''' bit 0 of the error code, as it does for any value that is not exactly four characters long.
    ''' </summary>
    Private _StationID As String = Nothing
    Private _isReplication As Boolean = False

    ''' <summary>
    ''' The time fields use -1 for unset. GenerateReport writes each unset one as // and sets its
    ''' own error bit: 1 for day, 2 for hour and 3 for minute.
    ''' </summary>
    Private _day As Integer = -1
    Private _hour As Integer = -1
    Private _minute As Integer = -1
    ''' <summary>
    ''' Starts as True, so AUTO is written after the time unless a caller clears it. While True it
    ''' also stops GenerateReport from writing VV/// when vertical visibility is -1 and the sky is
    ''' flagged as obscured.
    ''' </summary>
    Private _isAuto As Boolean = True

    ''' <summary>
    ''' -1 marks an unknown direction and makes GenerateReport write /// in place of the three
    ''' digits; other values are taken in degrees and rounded to tens when written.
    ''' </summary>
    Private _windDirection As Integer = -1
    Private _isVRB_VariableWindDirection As Boolean = False
    ''' <summary>
    ''' Stored as whole metres per second whatever unit the report uses; GenerateReport converts at
    ''' write time with the factor for _speedUnit. A negative value means unknown and shows as /////
    ''' in the calm branch, and a negative gust leaves the G part out.
    ''' </summary>
    Private _windSpeed_mps As Integer = -1
    Private _gustyWindSpeed_mps As Integer = -1
    ''' <summary>
    ''' Defaults to KMH, so a caller that never sets the unit gets km/h figures, a calm limit of 2
    ''' and the KMH suffix.
    ''' </summary>
    Private _speedUnit As SpeedUnits = SpeedUnits.KMH

    ''' <summary>
    ''' Both ends of a variable wind sector in degrees. GenerateReport writes the dddVddd group when
    ''' either end is above zero and the wind is neither calm nor VRB.
    ''' </summary>
    Private _windDirection_dndndn As Integer = -1 'wind direction varying from 
    Private _windDirection_dxdxdx As Integer = -1 'wind direction varying to

    ''' <summary>
    ''' -1 means not measured. GenerateReport then falls back to the minimum visibility alone, and
    ''' only a value of 10000 or more can lead to CAVOK.
    ''' </summary>
    Private _horisontalVisibility As Integer = -1
    Private _isNDV_noDirectionalVariations As Boolean = False
    ''' <summary>
    ''' Minimum visibility and its direction are written after the prevailing visibility, or in its
    ''' place when that is -1; -1 here means no minimum group at all.
    ''' </summary>
    Private _minimumVisibility As Integer = -1
    Private _minimumVisibilityDirection As EightDirections = EightDirections.NOT_SET

    ''' <summary>
    ''' Runway visual range slot 1 of 4, with -1 or NOT_SET in every reading until set.
    ''' GenerateReport takes the text of the runway visual range group from RVR_Text as given.
    ''' </summary>
    Private _runwayNumber_1 As String = Nothing
    Private _runwayParallelCode_1 As ParallelRunways = ParallelRunways.NOT_SET
    Private _runwayVisualRange_mean1st5m_1 As Integer = -1
    Private _runwayVisualRange_mean2nd5m_1 As Integer = -1
    Private _runwayVisualRange_mean10m_1 As Integer = -1
    Private _runwayVisualRange_minimum10m_mean1m_1 As Integer = -1
    Private _runwayVisualRange_maximum10m_mean1m_1 As Integer = -1
    Private _runwayVisualRange_current_1 As Integer = -1
    Private _runwayVisualRange_minimumDeviceRange_1 As Integer = -1
    Private _runwayVisualRange_maximumDeviceRange_1 As Integer = -1

    Private _runwayNumber_2 As String = Nothing
    Private _runwayParallelCode_2 As ParallelRunways = ParallelRunways.NOT_SET
    Private _runwayVisualRange_mean1st5m_2 As Integer = -1
    Private _runwayVisualRange_mean2nd5m_2 As Integer = -1
    Private _runwayVisualRange_mean10m_2 As Integer = -1
    Private _runwayVisualRange_minimum10m_mean1m_2 As Integer = -1
    Private _runwayVisualRange_maximum10m_mean1m_2 As Integer = -1
    Private _runwayVisualRange_current_2 As Integer = -1
    Private _runwayVisualRange_minimumDeviceRange_2 As Integer = -1
    Private _runwayVisualRange_maximumDeviceRange_2 As Integer = -1

    Private _runwayNumber_3 As String = Nothing
    Private _runwayParallelCode_3 As ParallelRunways = ParallelRunways.NOT_SET
    Private _runwayVisualRange_mean1st5m_3 As Integer = -1
    Private _runwayVisualRange_mean2nd5m_3 As Integer = -1
    Private _runwayVisualRange_mean10m_3 As Integer = -1
    Private _runwayVisualRange_minimum10m_mean1m_3 As Integer = -1
    Private _runwayVisualRange_maximum10m_mean1m_3 As Integer = -1
    Private _runwayVisualRange_current_3 As Integer = -1
    Private _runwayVisualRange_minimumDeviceRange_3 As Integer = -1
    Private _runwayVisualRange_maximumDeviceRange_3 As Integer = -1

    Private _runwayNumber_4 As String = Nothing
    Private _runwayParallelCode_4 As ParallelRunways = ParallelRunways.NOT_SET
    Private _runwayVisualRange_mean1st5m_4 As Integer = -1
    Private _runwayVisualRange_mean2nd5m_4 As Integer = -1
    Private _runwayVisualRange_mean10m_4 As Integer = -1
    Private _runwayVisualRange_minimum10m_mean1m_4 As Integer = -1
    Private _runwayVisualRange_maximum10m_mean1m_4 As Integer = -1
    Private _runwayVisualRange_current_4 As Integer = -1
    Private _runwayVisualRange_minimumDeviceRange_4 As Integer = -1
    Private _runwayVisualRange_maximumDeviceRange_4 As Integer = -1

    ''' <summary>
    ''' Three present-weather slots, each holding one summed Weather value. GenerateReport writes
    ''' them in slot order, but only when slot 1 is set.
    ''' </summary>
    Private _observedWeather_1 As Weather = Weather.NOT_SET
    Private _observedWeather_2 As Weather = Weather.NOT_SET
    Private _observedWeather_3 As Weather = Weather.NOT_SET

    ''' <summary>
    ''' In practice these hold okta counts: AddCloudGroup and SetParameter's code lookup store
    ''' numbers such as 5 for BKN, and _clouds converts them through GetCloudAmount when writing.
    ''' Heights use -1 for unset, and a height up to 3000 is divided by 30 when written, so 900
    ''' becomes 030.
    ''' </summary>
    Private _cloudAmount_1 As CloudAmounts = CloudAmounts.NOT_SET
    Private _cloudHeight_1 As Integer = -1
    Private _cloudAmount_2 As CloudAmounts = CloudAmounts.NOT_SET
    Private _cloudHeight_2 As Integer = -1
    Private _cloudAmount_3 As CloudAmounts = CloudAmounts.NOT_SET
    Private _cloudHeight_3 As Integer = -1

    ''' <summary>
    ''' Two extra layer slots meant for CB or TCU. AddCloudGroup also fills them with plain layers
    ''' once the three main slots are taken, leaving the type as it was.
    ''' </summary>
    Private _additionalCloudGroup_CB_or_TCU_amount_1 As CloudAmounts = CloudAmounts.NOT_SET
    Private _additionalCloudGroup_CB_or_TCU_type_1 As CloudTypes = CloudTypes.NOT_SET
    Private _additionalCloudGroup_CB_or_TCU_height_1 As Integer = -1
    Private _additionalCloudGroup_CB_or_TCU_amount_2 As CloudAmounts = CloudAmounts.NOT_SET
    Private _additionalCloudGroup_CB_or_TCU_type_2 As CloudTypes = CloudTypes.NOT_SET
    Private _additionalCloudGroup_CB_or_TCU_height_2 As Integer = -1

    ''' <summary>
    ''' Cloud status flags. Callers may set any of them, and GenerateReport also sets NSC, SKC and
    ''' the sky-obscured flag itself, only ever to True, so a flag raised once stays for later
    ''' reports from the same object.
    ''' </summary>
    Private _isNSC_noSignificantCloud As Boolean = False
    Private _isSKC_skyClear As Boolean = False
    Private _isNCD_noCloudDetected As Boolean = False
    Private _isSkyObscured As Boolean = False

    ''' <summary>
    ''' -1 means no vertical visibility and lets the CAVOK and NSC checks run; any other negative
    ''' value lets them run too, and -2 also makes an obscured sky print its layers without a VV
    ''' group. A value of 0 or more is written as VV followed by value \ 30 in three digits.
    ''' </summary>
    Private _verticalVisibility As Integer = -1 'meters
    ''' <summary>
    ''' The CAVOK check in GenerateReport uses the greater of this value and 1500.
    ''' </summary>
    Private _highestMinimumSectorAltitude As Integer = 1500
    Private _isCAVOK As Boolean = False

    ''' <summary>
    ''' -9999 marks an unset value. It survives the setters' rounding unchanged and makes
    ''' GenerateReport write slashes; temperatures and hPa pressure are kept to one decimal, inches
    ''' to two.
    ''' </summary>
    Private _airTemperature As Single = -9999
    Private _dewPoint As Single = -9999
    Private _QNH_pressure As Single = -9999 'hpa
    Private _QNH_pressure_Inch As Single = -9999 'inch of mercury

    ''' <summary>
    ''' Recent-weather slots. The RE group in the report is built from _recentWeather_text, prefixed
    ''' with RE.
    ''' </summary>
    Private _recentWeather_1 As Weather = Weather.NOT_SET
    Private _recentWeather_2 As Weather = Weather.NOT_SET
    Private _recentWeather_3 As Weather = Weather.NOT_SET

    ''' <summary>
    ''' Wind shear runway slots and the all-runways flag. The wind shear part of the report comes
    ''' from WindShear_Text, appended as given.
    ''' </summary>
    Private _windShearRunwayNumber_1 As String = Nothing
    Private _windShearRunwayParallelCode_1 As ParallelRunways = ParallelRunways.NOT_SET
    Private _windShearRunwayNumber_2 As String = Nothing
    Private _windShearRunwayParallelCode_2 As ParallelRunways = ParallelRunways.NOT_SET
    Private _windShearRunwayNumber_3 As String = Nothing
    Private _windShearRunwayParallelCode_3 As ParallelRunways = ParallelRunways.NOT_SET
    Private _windShearRunwayNumber_4 As String = Nothing
    Private _windShearRunwayParallelCode_4 As ParallelRunways = ParallelRunways.NOT_SET
    Private _isWSALLRWY_windShearInAllRunways As Boolean = False

    ''' <summary>
    ''' Sea surface temperature and sea state. Either one being set makes GenerateReport write the W
    ''' group, with slashes for the missing half.
    ''' </summary>
    Private _seaTemperature As Single = -9999
    Private _seaState As SeaStates = SeaStates.NOT_SET

    ''' <summary>
    ''' State-of-runway slot 1 of 4. Depth below 100 mm and friction are plain numbers with -1 for
    ''' unset, the other parts use their enums, and the runway state text in the report comes from
    ''' RunwayState_Text.
    ''' </summary>
    Private _stateOfRunwayNumber_1 As String = Nothing
    Private _stateOfRunwayParallelCode_1 As ParallelRunways = ParallelRunways.NOT_SET
    Private _stateOfRunwayDeposit_1 As RunwayDeposits = RunwayDeposits.NOT_SET
    Private _stateOfRunwayContamination_1 As ExtendOfRunwayContamination = ExtendOfRunwayContamination.NOT_SET
    Private _stateOfRunwayDepthOfDeposit_under100mm_1 As Single = -1
    Private _stateOfRunwayDepthOfDeposit_over100mm_1 As DepthOfDeposit_over100mm = DepthOfDeposit_over100mm.NOT_SET
    Private _stateOfRunwayFrictionCoefficient_1 As Single = -1
    Private _stateOfRunwayBrakingAction_1 As RunwayBrakingActions = RunwayBrakingActions.NOT_SET
    Private _stateOfRunway_isSNOCLO_snowClosed_1 As Boolean = False
    Private _stateOfRunway_isCLRD_cleared_1 As Boolean = False

    Private _stateOfRunwayNumber_2 As String = Nothing
    Private _stateOfRunwayParallelCode_2 As ParallelRunways = ParallelRunways.NOT_SET
    Private _stateOfRunwayDeposit_2 As RunwayDeposits = RunwayDeposits.NOT_SET
    Private _stateOfRunwayContamination_2 As ExtendOfRunwayContamination = ExtendOfRunwayContamination.NOT_SET
    Private _stateOfRunwayDepthOfDeposit_under100mm_2 As Single = -1
    Private _stateOfRunwayDepthOfDeposit_over100mm_2 As DepthOfDeposit_over100mm = DepthOfDeposit_over100mm.NOT_SET
    Private _stateOfRunwayFrictionCoefficient_2 As Single = -1
    Private _stateOfRunwayBrakingAction_2 As RunwayBrakingActions = RunwayBrakingActions.NOT_SET
    Private _stateOfRunway_isSNOCLO_snowClosed_2 As Boolean = False
    Private _stateOfRunway_isCLRD_cleared_2 As Boolean = False

    Private _stateOfRunwayNumber_3 As String = Nothing
    Private _stateOfRunwayParallelCode_3 As ParallelRunways = ParallelRunways.NOT_SET
    Private _stateOfRunwayDeposit_3 As RunwayDeposits = RunwayDeposits.NOT_SET
    Private _stateOfRunwayContamination_3 As ExtendOfRunwayContamination = ExtendOfRunwayContamination.NOT_SET
    Private _stateOfRunwayDepthOfDeposit_under100mm_3 As Single = -1
    Private _stateOfRunwayDepthOfDeposit_over100mm_3 As DepthOfDeposit_over100mm = DepthOfDeposit_over100mm.NOT_SET
    Private _stateOfRunwayFrictionCoefficient_3 As Single = -1
    Private _stateOfRunwayBrakingAction_3 As RunwayBrakingActions = RunwayBrakingActions.NOT_SET
    Private _stateOfRunway_isSNOCLO_snowClosed_3 As Boolean = False
    Private _stateOfRunway_isCLRD_cleared_3 As Boolean = False

    Private _stateOfRunwayNumber_4 As String = Nothing
    Private _stateOfRunwayParallelCode_4 As ParallelRunways = ParallelRunways.NOT_SET
    Private _stateOfRunwayDeposit_4 As RunwayDeposits = RunwayDeposits.NOT_SET
    Private _stateOfRunwayContamination_4 As ExtendOfRunwayContamination = ExtendOfRunwayContamination.NOT_SET
    Private _stateOfRunwayDepthOfDeposit_under100mm_4 As Single = -1
    Private _stateOfRunwayDepthOfDeposit_over100mm_4 As DepthOfDeposit_over100mm = DepthOfDeposit_over100mm.NOT_SET
    Private _stateOfRunwayFrictionCoefficient_4 As Single = -1
    Private _stateOfRunwayBrakingAction_4 As RunwayBrakingActions = RunwayBrakingActions.NOT_SET
    Private _stateOfRunway_isSNOCLO_snowClosed_4 As Boolean = False
    Private _stateOfRunway_isCLRD_cleared_4 As Boolean = False

    ''' <summary>
    ''' NOSIG adds the trend word near the end. RMK, when not Nothing, is written last, after the
    ''' word RMK and a space.
    ''' </summary>
    Private _isNOSIG_noSignificantChanges As Boolean = False
    Private _RMK As String = Nothing

    ''' <summary>
    ''' When not empty this text is written after a space in place of the decoded weather slots, and
    ''' any text here also prevents GenerateReport from setting CAVOK.
    ''' </summary>
    Private _observedWeather_text As String = "" 'for overriding decoded value on observed weather group for special reasons
    ''' <summary>
    ''' When not empty it is written as RE followed directly by this text, with no space between, so
    ''' the text starts with the weather code itself.
    ''' </summary>
    Private _recentWeather_text As String = "" 'for overriding decoded value on recent weather group for special reasons
    ''' <summary>
    ''' RVR_Text, WindShear_Text and RunwayState_Text are public fields appended to the report
    ''' exactly as given with no space added, so the caller includes the leading space; a value of
    ''' only spaces is skipped.
    ''' </summary>
    Public RVR_Text As String = "" 'for overriding decoded value on runway visial range group for special reasons
    Public WindShear_Text As String = "" 'for overriding decoded value on wind shear group for special reasons
    Public RunwayState_Text As String = "" 'for overriding decoded value on runway state group for special reasons
#End Region

#Region "Properties"

    Public Property Title() As Titles
        Get
            Return _title
        End Get
        Set(ByVal value As Titles)
            _title = value
        End Set
    End Property
    Public Property IsCorrection() As Boolean
        Get
            Return _isCorrection
        End Get
        Set(ByVal value As Boolean)
            _isCorrection = value
        End Set
    End Property
    Public Property IsSpecial() As Boolean
        Get
            Return _isSpecial
        End Get
        Set(ByVal value As Boolean)
            _isSpecial = value
        End Set
    End Property
    ''' <summary>
    ''' No check is made here. SetParameter trims and upper-cases text before storing, and
    ''' GenerateReport flags any length other than four.
    ''' </summary>
    Public Property StationID() As String
        Get
            Return _StationID
        End Get
        Set(ByVal value As String)
            _StationID = value
        End Set
    End Property
    Public Property IsReplication() As Boolean
        Get
            Return _isReplication
        End Get
        Set(ByVal value As Boolean)
            _isReplication = value
        End Set
    End Property

    ''' <summary>
    ''' No range check is made here, or in SetParameter unless the caller passes limits.
    ''' GenerateReport writes the absolute value with at least two digits, so 7 becomes 07.
    ''' </summary>
    Public Property Day() As Integer
        Get
            Return _day
        End Get
        Set(ByVal value As Integer)
            _day = value
        End Set
    End Property
    Public Property Hour() As Integer
        Get
            Return _hour
        End Get
        Set(ByVal value As Integer)
            _hour = value
        End Set
    End Property
    Public Property Minute() As Integer
        Get
            Return _minute
        End Get
        Set(ByVal value As Integer)
            _minute = value
        End Set
    End Property
    ''' <summary>
    ''' Set False for a manned observation: AUTO then disappears and, with vertical visibility -1 on
    ''' an obscured sky, VV/// is written before the layers.
    ''' </summary>
    Public Property IsAuto() As Boolean
        Get
            Return _isAuto
        End Get
        Set(ByVal value As Boolean)
            _isAuto = value
        End Set
    End Property

    Public Property WindDirection() As Integer
        Get
            Return _windDirection
        End Get
        Set(ByVal value As Integer)
            _windDirection = value
        End Set
    End Property
    Public Property IsVRB_VariableWindDirection() As Boolean
        Get
            Return _isVRB_VariableWindDirection
        End Get
        Set(ByVal value As Boolean)
            _isVRB_VariableWindDirection = value
        End Set
    End Property
    ''' <summary>
    ''' Assigning a Double from Val to this Integer rounds half to even, so 2.5 becomes 2 and 3.5
    ''' becomes 4, before any unit conversion in GenerateReport.
    ''' </summary>
    Public Property WindSpeed_mps() As Integer
        Get
            Return _windSpeed_mps
        End Get
        Set(ByVal value As Integer)
            _windSpeed_mps = value
        End Set
    End Property
    ''' <summary>
    ''' Rounded on assignment like the mean speed. A gust left at -1 leaves the G part out of the
    ''' wind group.
    ''' </summary>
    Public Property GustyWindSpeed_mps() As Integer
        Get
            Return _gustyWindSpeed_mps
        End Get
        Set(ByVal value As Integer)
            _gustyWindSpeed_mps = value
        End Set
    End Property
    Public Property SpeedUnit() As SpeedUnits
        Get
            Return _speedUnit
        End Get
        Set(ByVal value As SpeedUnits)
            _speedUnit = value
        End Set
    End Property

    Public Property WindDirection_dndndn() As Integer 'wind direction varying from 
        Get
            Return _windDirection_dndndn
        End Get
        Set(ByVal value As Integer)
            _windDirection_dndndn = value
        End Set
    End Property
    Public Property WindDirection_dxdxdx() As Integer 'wind direction varying to
        Get
            Return _windDirection_dxdxdx
        End Get
        Set(ByVal value As Integer)
            _windDirection_dxdxdx = value
        End Set
    End Property


    ''' <summary>
    ''' Integer like the other distances, so a fractional input is rounded on assignment.
    ''' GenerateReport then rounds it down into the steps used in the report.
    ''' </summary>
    Public Property HorisontalVisibility() As Integer
        Get
            Return _horisontalVisibility
        End Get
        Set(ByVal value As Integer)
            _horisontalVisibility = value
        End Set
    End Property
    Public Property IsNDV_noDirectionalVariations() As Boolean
        Get
            Return _isNDV_noDirectionalVariations
        End Get
        Set(ByVal value As Boolean)
            _isNDV_noDirectionalVariations = value
        End Set
    End Property
    Public Property MinimumVisibility() As Integer
        Get
            Return _minimumVisibility
        End Get
        Set(ByVal value As Integer)
            _minimumVisibility = value
        End Set
    End Property
    ''' <summary>
    ''' Stored as an EightDirections number; its member name is written straight after the minimum
    ''' visibility digits.
    ''' </summary>
    Public Property MinimumVisibilityDirection() As EightDirections
        Get
            Return _minimumVisibilityDirection
        End Get
        Set(ByVal value As EightDirections)
            _minimumVisibilityDirection = value
        End Set
    End Property

    Public Property RunwayNumber_1() As String
        Get
            Return _runwayNumber_1
        End Get
        Set(ByVal value As String)
            _runwayNumber_1 = value
        End Set
    End Property
    Public Property RunwayParallelCode_1() As ParallelRunways
        Get
            Return _runwayParallelCode_1
        End Get
        Set(ByVal value As ParallelRunways)
            _runwayParallelCode_1 = value
        End Set
    End Property
    Public Property RunwayVisualRange_mean1st5m_1() As Integer
        Get
            Return _runwayVisualRange_mean1st5m_1
        End Get
        Set(ByVal value As Integer)
            _runwayVisualRange_mean1st5m_1 = value
        End Set
    End Property
    Public Property RunwayVisualRange_mean2nd5m_1() As Integer
        Get
            Return _runwayVisualRange_mean2nd5m_1
        End Get
        Set(ByVal value As Integer)
            _runwayVisualRange_mean2nd5m_1 = value
        End Set
    End Property
    Public Property RunwayVisualRange_mean10m_1() As Integer
        Get
            Return _runwayVisualRange_mean10m_1
        End Get
        Set(ByVal value As Integer)
            _runwayVisualRange_mean10m_1 = value
        End Set
    End Property
    Public Property RunwayVisualRange_minimum10m_mean1m_1() As Integer
        Get
            Return _runwayVisualRange_minimum10m_mean1m_1
        End Get
        Set(ByVal value As Integer)
            _runwayVisualRange_minimum10m_mean1m_1 = value
        End Set
    End Property
    Public Property RunwayVisualRange_maximum10m_mean1m_1() As Integer
        Get
            Return _runwayVisualRange_maximum10m_mean1m_1
        End Get
        Set(ByVal value As Integer)
            _runwayVisualRange_maximum10m_mean1m_1 = value
        End Set
    End Property
    Public Property RunwayVisualRange_current_1() As Integer
        Get
            Return _runwayVisualRange_current_1
        End Get
        Set(ByVal value As Integer)
            _runwayVisualRange_current_1 = value
        End Set
    End Property
    Public Property RunwayVisualRange_minimumDeviceRange_1() As Integer
        Get
            Return _runwayVisualRange_minimumDeviceRange_1
        End Get
        Set(ByVal value As Integer)
            _runwayVisualRange_minimumDeviceRange_1 = value
        End Set
    End Property
    Public Property RunwayVisualRange_maximumDeviceRange_1() As Integer
        Get
            Return _runwayVisualRange_maximumDeviceRange_1
        End Get
        Set(ByVal value As Integer)
            _runwayVisualRange_maximumDeviceRange_1 = value
        End Set
    End Property

    Public Property RunwayNumber_2() As String
        Get
            Return _runwayNumber_2
        End Get
        Set(ByVal value As String)
            _runwayNumber_2 = value
        End Set
    End Property
    Public Property RunwayParallelCode_2() As ParallelRunways
        Get
            Return _runwayParallelCode_2
        End Get
        Set(ByVal value As ParallelRunways)
            _runwayParallelCode_2 = value
        End Set
    End Property
    Public Property RunwayVisualRange_mean1st5m_2() As Integer
        Get
            Return _runwayVisualRange_mean1st5m_2
        End Get
        Set(ByVal value As Integer)
            _runwayVisualRange_mean1st5m_2 = value
        End Set
    End Property
    Public Property RunwayVisualRange_mean2nd5m_2() As Integer
        Get
            Return _runwayVisualRange_mean2nd5m_2
        End Get
        Set(ByVal value As Integer)
            _runwayVisualRange_mean2nd5m_2 = value
        End Set
    End Property
    Public Property RunwayVisualRange_mean10m_2() As Integer
        Get
            Return _runwayVisualRange_mean10m_2
        End Get
        Set(ByVal value As Integer)
            _runwayVisualRange_mean10m_2 = value
        End Set
    End Property
    Public Property RunwayVisualRange_minimum10m_mean1m_2() As Integer
        Get
            Return _runwayVisualRange_minimum10m_mean1m_2
        End Get
        Set(ByVal value As Integer)
            _runwayVisualRange_minimum10m_mean1m_2 = value
        End Set
    End Property
    Public Property RunwayVisualRange_maximum10m_mean1m_2() As Integer
        Get
            Return _runwayVisualRange_maximum10m_mean1m_2
        End Get
        Set(ByVal value As Integer)
            _runwayVisualRange_maximum10m_mean1m_2 = value
        End Set
    End Property
    Public Property RunwayVisualRange_current_2() As Integer
        Get
            Return _runwayVisualRange_current_2
        End Get
        Set(ByVal value As Integer)
            _runwayVisualRange_current_2 = value
        End Set
    End Property
    Public Property RunwayVisualRange_minimumDeviceRange_2() As Integer
        Get
            Return _runwayVisualRange_minimumDeviceRange_2
        End Get
        Set(ByVal value As Integer)
            _runwayVisualRange_minimumDeviceRange_2 = value
        End Set
    End Property
    Public Property RunwayVisualRange_maximumDeviceRange_2() As Integer
        Get
            Return _runwayVisualRange_maximumDeviceRange_2
        End Get
        Set(ByVal value As Integer)
            _runwayVisualRange_maximumDeviceRange_2 = value
        End Set
    End Property

    Public Property RunwayNumber_3() As String
        Get
            Return _runwayNumber_3
        End Get
        Set(ByVal value As String)
            _runwayNumber_3 = value
        End Set
    End Property
    Public Property RunwayParallelCode_3() As ParallelRunways
        Get
            Return _runwayParallelCode_3
        End Get
        Set(ByVal value As ParallelRunways)
            _runwayParallelCode_3 = value
        End Set
    End Property
    Public Property RunwayVisualRange_mean1st5m_3() As Integer
        Get
            Return _runwayVisualRange_mean1st5m_3
        End Get
        Set(ByVal value As Integer)
            _runwayVisualRange_mean1st5m_3 = value
        End Set
    End Property
    Public Property RunwayVisualRange_mean2nd5m_3() As Integer
        Get
            Return _runwayVisualRange_mean2nd5m_3
        End Get
        Set(ByVal value As Integer)
            _runwayVisualRange_mean2nd5m_3 = value
        End Set
    End Property
    Public Property RunwayVisualRange_mean10m_3() As Integer
        Get
            Return _runwayVisualRange_mean10m_3
        End Get
        Set(ByVal value As Integer)
            _runwayVisualRange_mean10m_3 = value
        End Set
    End Property
    Public Property RunwayVisualRange_minimum10m_mean1m_3() As Integer
        Get
            Return _runwayVisualRange_minimum10m_mean1m_3
        End Get
        Set(ByVal value As Integer)
            _runwayVisualRange_minimum10m_mean1m_3 = value
        End Set
    End Property
    Public Property RunwayVisualRange_maximum10m_mean1m_3() As Integer
        Get
            Return _runwayVisualRange_maximum10m_mean1m_3
        End Get
        Set(ByVal value As Integer)
            _runwayVisualRange_maximum10m_mean1m_3 = value
        End Set
    End Property
    Public Property RunwayVisualRange_current_3() As Integer
        Get
            Return _runwayVisualRange_current_3
        End Get
        Set(ByVal value As Integer)
            _runwayVisualRange_current_3 = value
        End Set
    End Property
    Public Property RunwayVisualRange_minimumDeviceRange_3() As Integer
        Get
            Return _runwayVisualRange_minimumDeviceRange_3
        End Get
        Set(ByVal value As Integer)
            _runwayVisualRange_minimumDeviceRange_3 = value
        End Set
    End Property
    Public Property RunwayVisualRange_maximumDeviceRange_3() As Integer
        Get
            Return _runwayVisualRange_maximumDeviceRange_3
        End Get
        Set(ByVal value As Integer)
            _runwayVisualRange_maximumDeviceRange_3 = value
        End Set
    End Property

    Public Property RunwayNumber_4() As String
        Get
            Return _runwayNumber_4
        End Get
        Set(ByVal value As String)
            _runwayNumber_4 = value
        End Set
    End Property
    Public Property RunwayParallelCode_4() As ParallelRunways
        Get
            Return _runwayParallelCode_4
        End Get
        Set(ByVal value As ParallelRunways)
            _runwayParallelCode_4 = value
        End Set
    End Property
    Public Property RunwayVisualRange_mean1st5m_4() As Integer
        Get
            Return _runwayVisualRange_mean1st5m_4
        End Get
        Set(ByVal value As Integer)
            _runwayVisualRange_mean1st5m_4 = value
        End Set
    End Property
    Public Property RunwayVisualRange_mean2nd5m_4() As Integer
        Get
            Return _runwayVisualRange_mean2nd5m_4
        End Get
        Set(ByVal value As Integer)
            _runwayVisualRange_mean2nd5m_4 = value
        End Set
    End Property
    Public Property RunwayVisualRange_mean10m_4() As Integer
        Get
            Return _runwayVisualRange_mean10m_4
        End Get
        Set(ByVal value As Integer)
            _runwayVisualRange_mean10m_4 = value
        End Set
    End Property
    Public Property RunwayVisualRange_minimum10m_mean1m_4() As Integer
        Get
            Return _runwayVisualRange_minimum10m_mean1m_4
        End Get
        Set(ByVal value As Integer)
            _runwayVisualRange_minimum10m_mean1m_4 = value
        End Set
    End Property
    Public Property RunwayVisualRange_maximum10m_mean1m_4() As Integer
        Get
            Return _runwayVisualRange_maximum10m_mean1m_4
        End Get
        Set(ByVal value As Integer)
            _runwayVisualRange_maximum10m_mean1m_4 = value
        End Set
    End Property
    Public Property RunwayVisualRange_current_4() As Integer
        Get
            Return _runwayVisualRange_current_4
        End Get
        Set(ByVal value As Integer)
            _runwayVisualRange_current_4 = value
        End Set
    End Property
    Public Property RunwayVisualRange_minimumDeviceRange_4() As Integer
        Get
            Return _runwayVisualRange_minimumDeviceRange_4
        End Get
        Set(ByVal value As Integer)
            _runwayVisualRange_minimumDeviceRange_4 = value
        End Set
    End Property
    Public Property RunwayVisualRange_maximumDeviceRange_4() As Integer
        Get
            Return _runwayVisualRange_maximumDeviceRange_4
        End Get
        Set(ByVal value As Integer)
            _runwayVisualRange_maximumDeviceRange_4 = value
        End Set
    End Property

    ''' <summary>
    ''' Each slot takes one summed Weather value, so one slot can carry light showers of rain as 97;
    ''' separate phenomena go into separate slots.
    ''' </summary>
    Public Property ObservedWeather_1() As Weather
        Get
            Return _observedWeather_1
        End Get
        Set(ByVal value As Weather)
            _observedWeather_1 = value
        End Set
    End Property
    Public Property ObservedWeather_2() As Weather
        Get
            Return _observedWeather_2
        End Get
        Set(ByVal value As Weather)
            _observedWeather_2 = value
        End Set
    End Property
    Public Property ObservedWeather_3() As Weather
        Get
            Return _observedWeather_3
        End Get
        Set(ByVal value As Weather)
            _observedWeather_3 = value
        End Set
    End Property

    Public Property CloudAmount_1() As CloudAmounts
        Get
            Return _cloudAmount_1
        End Get
        Set(ByVal value As CloudAmounts)
            _cloudAmount_1 = value
        End Set
    End Property
    Public Property CloudHeight_1() As Integer
        Get
            Return _cloudHeight_1
        End Get
        Set(ByVal value As Integer)
            _cloudHeight_1 = value
        End Set
    End Property
    Public Property CloudAmount_2() As CloudAmounts
        Get
            Return _cloudAmount_2
        End Get
        Set(ByVal value As CloudAmounts)
            _cloudAmount_2 = value
        End Set
    End Property
    Public Property CloudHeight_2() As Integer
        Get
            Return _cloudHeight_2
        End Get
        Set(ByVal value As Integer)
            _cloudHeight_2 = value
        End Set
    End Property
    Public Property CloudAmount_3() As CloudAmounts
        Get
            Return _cloudAmount_3
        End Get
        Set(ByVal value As CloudAmounts)
            _cloudAmount_3 = value
        End Set
    End Property
    Public Property CloudHeight_3() As Integer
        Get
            Return _cloudHeight_3
        End Get
        Set(ByVal value As Integer)
            _cloudHeight_3 = value
        End Set
    End Property

    ''' <summary>
    ''' Additional slot 1, normally CB or TCU. Its height is compared with the CAVOK limit, its
    ''' amount takes part in the CB and TCU merge in _clouds, and its type decides the suffix.
    ''' </summary>
    Public Property AdditionalCloudGroup_CB_or_TCU_amount_1() As CloudAmounts
        Get
            Return _additionalCloudGroup_CB_or_TCU_amount_1
        End Get
        Set(ByVal value As CloudAmounts)
            _additionalCloudGroup_CB_or_TCU_amount_1 = value
        End Set
    End Property
    Public Property AdditionalCloudGroup_CB_or_TCU_type_1() As CloudTypes
        Get
            Return _additionalCloudGroup_CB_or_TCU_type_1
        End Get
        Set(ByVal value As CloudTypes)
            _additionalCloudGroup_CB_or_TCU_type_1 = value
        End Set
    End Property
    Public Property AdditionalCloudGroup_CB_or_TCU_height_1() As Integer
        Get
            Return _additionalCloudGroup_CB_or_TCU_height_1
        End Get
        Set(ByVal value As Integer)
            _additionalCloudGroup_CB_or_TCU_height_1 = value
        End Set
    End Property
    Public Property AdditionalCloudGroup_CB_or_TCU_amount_2() As CloudAmounts
        Get
            Return _additionalCloudGroup_CB_or_TCU_amount_2
        End Get
        Set(ByVal value As CloudAmounts)
            _additionalCloudGroup_CB_or_TCU_amount_2 = value
        End Set
    End Property
    Public Property AdditionalCloudGroup_CB_or_TCU_type_2() As CloudTypes
        Get
            Return _additionalCloudGroup_CB_or_TCU_type_2
        End Get
        Set(ByVal value As CloudTypes)
            _additionalCloudGroup_CB_or_TCU_type_2 = value
        End Set
    End Property
    Public Property AdditionalCloudGroup_CB_or_TCU_height_2() As Integer
        Get
            Return _additionalCloudGroup_CB_or_TCU_height_2
        End Get
        Set(ByVal value As Integer)
            _additionalCloudGroup_CB_or_TCU_height_2 = value
        End Set
    End Property

    ''' <summary>
    ''' Raised by GenerateReport when visibility is under 10000, vertical visibility is negative, at
    ''' least one layer is stored and none is at or below the AboveHeight setting. When True it
    ''' outranks every other cloud form in the report.
    ''' </summary>
    Public Property IsNSC_noSignificantCloud() As Boolean
        Get
            Return _isNSC_noSignificantCloud
        End Get
        Set(ByVal value As Boolean)
            _isNSC_noSignificantCloud = value
        End Set
    End Property
    Public Property IsSKC_skyClear() As Boolean
        Get
            Return _isSKC_skyClear
        End Get
        Set(ByVal value As Boolean)
            _isSKC_skyClear = value
        End Set
    End Property
    Public Property IsNCD_noCloudDetected() As Boolean
        Get
            Return _isNCD_noCloudDetected
        End Get
        Set(ByVal value As Boolean)
            _isNCD_noCloudDetected = value
        End Set
    End Property
    Public Property IsSkyObscured() As Boolean
        Get
            Return _isSkyObscured
        End Get
        Set(ByVal value As Boolean)
            _isSkyObscured = value
        End Set
    End Property

    Public Property VerticalVisibility() As Integer
        Get
            Return _verticalVisibility
        End Get
        Set(ByVal value As Integer)
            _verticalVisibility = value
        End Set
    End Property
    Public Property HighestMinimumSectorAltitude() As Integer
        Get
            Return _highestMinimumSectorAltitude
        End Get
        Set(ByVal value As Integer)
            _highestMinimumSectorAltitude = value
        End Set
    End Property
    ''' <summary>
    ''' Setting it True makes GenerateReport write CAVOK without any checks and skip present weather
    ''' and cloud. GenerateReport sets it True itself when the conditions hold, but never back to
    ''' False.
    ''' </summary>
    Public Property IsCAVOK() As Boolean
        Get
            Return _isCAVOK
        End Get
        Set(ByVal value As Boolean)
            _isCAVOK = value
        End Set
    End Property

    ''' <summary>
    ''' Rounded to one decimal on the way in, with midpoints away from zero as the argument asks, so
    ''' 21.25 is stored as 21.3; -9999 passes through unchanged and stays the unset mark.
    ''' </summary>
    Public Property AirTemperature() As Single
        Get
            Return _airTemperature
        End Get
        Set(ByVal value As Single)
            _airTemperature = MyMath.round(value, 1, MidpointRounding.AwayFromZero)
        End Set
    End Property
    Public Property DewPoint() As Single
        Get
            Return _dewPoint
        End Get
        Set(ByVal value As Single)
            _dewPoint = MyMath.round(value, 1, MidpointRounding.AwayFromZero)
        End Set
    End Property
    ''' <summary>
    ''' Rounded to one decimal here, while GenerateReport later drops the fraction with Math.Floor.
    ''' So 1013.96 is stored as 1014.0 and written Q1014, while 1013.94 is stored as 1013.9 and
    ''' written Q1013.
    ''' </summary>
    Public Property QNH_Pressure() As Single 'hpa
        Get
            Return _QNH_pressure
        End Get
        Set(ByVal value As Single)
            _QNH_pressure = MyMath.round(value, 1, MidpointRounding.AwayFromZero)
            ' The log call sits in its own Try after the assignment, so a logging failure cannot
            ' block the stored value; any exception from it is discarded.
            Try
                WriteLogStandardReports("QNH_Pressure property= " & _QNH_pressure)
            Catch ex As Exception

            End Try
        End Set
    End Property
    ''' <summary>
    ''' Kept to two decimals, so 29.924 is stored as 29.92. The value -1 is a second special mark
    ''' that GenerateReport writes as A////.
    ''' </summary>
    Public Property QNH_Pressure_Inch() As Single 'inch of mercury
        Get
            Return _QNH_pressure_Inch
        End Get
        Set(ByVal value As Single)
            _QNH_pressure_Inch = MyMath.round(value, 2, MidpointRounding.AwayFromZero)
        End Set
    End Property

    Public Property RecentWeather_1() As Weather
        Get
            Return _recentWeather_1
        End Get
        Set(ByVal value As Weather)
            _recentWeather_1 = value
        End Set
    End Property
    Public Property RecentWeather_2() As Weather
        Get
            Return _recentWeather_2
        End Get
        Set(ByVal value As Weather)
            _recentWeather_2 = value
        End Set
    End Property
    Public Property RecentWeather_3() As Weather
        Get
            Return _recentWeather_3
        End Get
        Set(ByVal value As Weather)
            _recentWeather_3 = value
        End Set
    End Property

    Public Property WindShearRunwayNumber_1() As String
        Get
            Return _windShearRunwayNumber_1
        End Get
        Set(ByVal value As String)
            _windShearRunwayNumber_1 = value
        End Set
    End Property
    Public Property WindShearRunwayParallelCode_1() As ParallelRunways
        Get
            Return _windShearRunwayParallelCode_1
        End Get
        Set(ByVal value As ParallelRunways)
            _windShearRunwayParallelCode_1 = value
        End Set
    End Property
    Public Property WindShearRunwayNumber_2() As String
        Get
            Return _windShearRunwayNumber_2
        End Get
        Set(ByVal value As String)
            _windShearRunwayNumber_2 = value
        End Set
    End Property
    Public Property WindShearRunwayParallelCode_2() As ParallelRunways
        Get
            Return _windShearRunwayParallelCode_2
        End Get
        Set(ByVal value As ParallelRunways)
            _windShearRunwayParallelCode_2 = value
        End Set
    End Property
    Public Property WindShearRunwayNumber_3() As String
        Get
            Return _windShearRunwayNumber_3
        End Get
        Set(ByVal value As String)
            _windShearRunwayNumber_3 = value
        End Set
    End Property
    Public Property WindShearRunwayParallelCode_3() As ParallelRunways
        Get
            Return _windShearRunwayParallelCode_3
        End Get
        Set(ByVal value As ParallelRunways)
            _windShearRunwayParallelCode_3 = value
        End Set
    End Property
    Public Property WindShearRunwayNumber_4() As String
        Get
            Return _windShearRunwayNumber_4
        End Get
        Set(ByVal value As String)
            _windShearRunwayNumber_4 = value
        End Set
    End Property
    Public Property WindShearRunwayParallelCode_4() As ParallelRunways
        Get
            Return _windShearRunwayParallelCode_4
        End Get
        Set(ByVal value As ParallelRunways)
            _windShearRunwayParallelCode_4 = value
        End Set
    End Property
    Public Property IsWSALLRWY_windShearInAllRunways() As Boolean
        Get
            Return _isWSALLRWY_windShearInAllRunways
        End Get
        Set(ByVal value As Boolean)
            _isWSALLRWY_windShearInAllRunways = value
        End Set
    End Property

    ''' <summary>
    ''' Rounded to one decimal like the air temperature. SetParameter has already rounded to whole
    ''' degrees before calling this.
    ''' </summary>
    Public Property SeaTemperature() As Single
        Get
            Return _seaTemperature
        End Get
        Set(ByVal value As Single)
            _seaTemperature = MyMath.round(value, 1, MidpointRounding.AwayFromZero)
        End Set
    End Property
    Public Property SeaState() As SeaStates
        Get
            Return _seaState
        End Get
        Set(ByVal value As SeaStates)
            _seaState = value
        End Set
    End Property

    Public Property StateOfRunwayNumber_1() As String
        Get
            Return _stateOfRunwayNumber_1
        End Get
        Set(ByVal value As String)
            _stateOfRunwayNumber_1 = value
        End Set
    End Property
    Public Property StateOfRunwayParallelCode_1() As ParallelRunways
        Get
            Return _stateOfRunwayParallelCode_1
        End Get
        Set(ByVal value As ParallelRunways)
            _stateOfRunwayParallelCode_1 = value
        End Set
    End Property
    Public Property StateOfRunwayDeposit_1() As RunwayDeposits
        Get
            Return _stateOfRunwayDeposit_1
        End Get
        Set(ByVal value As RunwayDeposits)
            _stateOfRunwayDeposit_1 = value
        End Set
    End Property
    Public Property StateOfRunwayContamination_1() As ExtendOfRunwayContamination
        Get
            Return _stateOfRunwayContamination_1
        End Get
        Set(ByVal value As ExtendOfRunwayContamination)
            _stateOfRunwayContamination_1 = value
        End Set
    End Property
    Public Property StateOfRunwayDepthOfDeposit_under100mm_1() As Single
        Get
            Return _stateOfRunwayDepthOfDeposit_under100mm_1
        End Get
        Set(ByVal value As Single)
            _stateOfRunwayDepthOfDeposit_under100mm_1 = value
        End Set
    End Property
    Public Property StateOfRunwayDepthOfDeposit_over100mm_1() As DepthOfDeposit_over100mm
        Get
            Return _stateOfRunwayDepthOfDeposit_over100mm_1
        End Get
        Set(ByVal value As DepthOfDeposit_over100mm)
            _stateOfRunwayDepthOfDeposit_over100mm_1 = value
        End Set
    End Property
    Public Property StateOfRunwayFrictionCoefficient_1() As Single
        Get
            Return _stateOfRunwayFrictionCoefficient_1
        End Get
        Set(ByVal value As Single)
            _stateOfRunwayFrictionCoefficient_1 = value
        End Set
    End Property
    Public Property StateOfRunwayBrakingAction_1() As RunwayBrakingActions
        Get
            Return _stateOfRunwayBrakingAction_1
        End Get
        Set(ByVal value As RunwayBrakingActions)
            _stateOfRunwayBrakingAction_1 = value
        End Set
    End Property
    Public Property StateOfRunway_isSNOCLO_snowClosed_1() As Boolean
        Get
            Return _stateOfRunway_isSNOCLO_snowClosed_1
        End Get
        Set(ByVal value As Boolean)
            _stateOfRunway_isSNOCLO_snowClosed_1 = value
        End Set
    End Property
    Public Property StateOfRunway_isCLRD_cleared_1() As Boolean
        Get
            Return _stateOfRunway_isCLRD_cleared_1
        End Get
        Set(ByVal value As Boolean)
            _stateOfRunway_isCLRD_cleared_1 = value
        End Set
    End Property

    Public Property StateOfRunwayNumber_2() As String
        Get
            Return _stateOfRunwayNumber_2
        End Get
        Set(ByVal value As String)
            _stateOfRunwayNumber_2 = value
        End Set
    End Property
    Public Property StateOfRunwayParallelCode_2() As ParallelRunways
        Get
            Return _stateOfRunwayParallelCode_2
        End Get
        Set(ByVal value As ParallelRunways)
            _stateOfRunwayParallelCode_2 = value
        End Set
    End Property
    Public Property StateOfRunwayDeposit_2() As RunwayDeposits
        Get
            Return _stateOfRunwayDeposit_2
        End Get
        Set(ByVal value As RunwayDeposits)
            _stateOfRunwayDeposit_2 = value
        End Set
    End Property
    Public Property StateOfRunwayContamination_2() As ExtendOfRunwayContamination
        Get
            Return _stateOfRunwayContamination_2
        End Get
        Set(ByVal value As ExtendOfRunwayContamination)
            _stateOfRunwayContamination_2 = value
        End Set
    End Property
    Public Property StateOfRunwayDepthOfDeposit_under100mm_2() As Single
        Get
            Return _stateOfRunwayDepthOfDeposit_under100mm_2
        End Get
        Set(ByVal value As Single)
            _stateOfRunwayDepthOfDeposit_under100mm_2 = value
        End Set
    End Property
    Public Property StateOfRunwayDepthOfDeposit_over100mm_2() As DepthOfDeposit_over100mm
        Get
            Return _stateOfRunwayDepthOfDeposit_over100mm_2
        End Get
        Set(ByVal value As DepthOfDeposit_over100mm)
            _stateOfRunwayDepthOfDeposit_over100mm_2 = value
        End Set
    End Property
    Public Property StateOfRunwayFrictionCoefficient_2() As Single
        Get
            Return _stateOfRunwayFrictionCoefficient_2
        End Get
        Set(ByVal value As Single)
            _stateOfRunwayFrictionCoefficient_2 = value
        End Set
    End Property
    Public Property StateOfRunwayBrakingAction_2() As RunwayBrakingActions
        Get
            Return _stateOfRunwayBrakingAction_2
        End Get
        Set(ByVal value As RunwayBrakingActions)
            _stateOfRunwayBrakingAction_2 = value
        End Set
    End Property
    Public Property StateOfRunway_isSNOCLO_snowClosed_2() As Boolean
        Get
            Return _stateOfRunway_isSNOCLO_snowClosed_2
        End Get
        Set(ByVal value As Boolean)
            _stateOfRunway_isSNOCLO_snowClosed_2 = value
        End Set
    End Property
    Public Property StateOfRunway_isCLRD_cleared_2() As Boolean
        Get
            Return _stateOfRunway_isCLRD_cleared_2
        End Get
        Set(ByVal value As Boolean)
            _stateOfRunway_isCLRD_cleared_2 = value
        End Set
    End Property

    Public Property StateOfRunwayNumber_3() As String
        Get
            Return _stateOfRunwayNumber_3
        End Get
        Set(ByVal value As String)
            _stateOfRunwayNumber_3 = value
        End Set
    End Property
    Public Property StateOfRunwayParallelCode_3() As ParallelRunways
        Get
            Return _stateOfRunwayParallelCode_3
        End Get
        Set(ByVal value As ParallelRunways)
            _stateOfRunwayParallelCode_3 = value
        End Set
    End Property
    Public Property StateOfRunwayDeposit_3() As RunwayDeposits
        Get
            Return _stateOfRunwayDeposit_3
        End Get
        Set(ByVal value As RunwayDeposits)
            _stateOfRunwayDeposit_3 = value
        End Set
    End Property
    Public Property StateOfRunwayContamination_3() As ExtendOfRunwayContamination
        Get
            Return _stateOfRunwayContamination_3
        End Get
        Set(ByVal value As ExtendOfRunwayContamination)
            _stateOfRunwayContamination_3 = value
        End Set
    End Property
    Public Property StateOfRunwayDepthOfDeposit_under100mm_3() As Single
        Get
            Return _stateOfRunwayDepthOfDeposit_under100mm_3
        End Get
        Set(ByVal value As Single)
            _stateOfRunwayDepthOfDeposit_under100mm_3 = value
        End Set
    End Property
    Public Property StateOfRunwayDepthOfDeposit_over100mm_3() As DepthOfDeposit_over100mm
        Get
            Return _stateOfRunwayDepthOfDeposit_over100mm_3
        End Get
        Set(ByVal value As DepthOfDeposit_over100mm)
            _stateOfRunwayDepthOfDeposit_over100mm_3 = value
        End Set
    End Property
    Public Property StateOfRunwayFrictionCoefficient_3() As Single
        Get
            Return _stateOfRunwayFrictionCoefficient_3
        End Get
        Set(ByVal value As Single)
            _stateOfRunwayFrictionCoefficient_3 = value
        End Set
    End Property
    Public Property StateOfRunwayBrakingAction_3() As RunwayBrakingActions
        Get
            Return _stateOfRunwayBrakingAction_3
        End Get
        Set(ByVal value As RunwayBrakingActions)
            _stateOfRunwayBrakingAction_3 = value
        End Set
    End Property
    Public Property StateOfRunway_isSNOCLO_snowClosed_3() As Boolean
        Get
            Return _stateOfRunway_isSNOCLO_snowClosed_3
        End Get
        Set(ByVal value As Boolean)
            _stateOfRunway_isSNOCLO_snowClosed_3 = value
        End Set
    End Property
    Public Property StateOfRunway_isCLRD_cleared_3() As Boolean
        Get
            Return _stateOfRunway_isCLRD_cleared_3
        End Get
        Set(ByVal value As Boolean)
            _stateOfRunway_isCLRD_cleared_3 = value
        End Set
    End Property

    Public Property StateOfRunwayNumber_4() As String
        Get
            Return _stateOfRunwayNumber_4
        End Get
        Set(ByVal value As String)
            _stateOfRunwayNumber_4 = value
        End Set
    End Property
    Public Property StateOfRunwayParallelCode_4() As ParallelRunways
        Get
            Return _stateOfRunwayParallelCode_4
        End Get
        Set(ByVal value As ParallelRunways)
            _stateOfRunwayParallelCode_4 = value
        End Set
    End Property
    Public Property StateOfRunwayDeposit_4() As RunwayDeposits
        Get
            Return _stateOfRunwayDeposit_4
        End Get
        Set(ByVal value As RunwayDeposits)
            _stateOfRunwayDeposit_4 = value
        End Set
    End Property
    Public Property StateOfRunwayContamination_4() As ExtendOfRunwayContamination
        Get
            Return _stateOfRunwayContamination_4
        End Get
        Set(ByVal value As ExtendOfRunwayContamination)
            _stateOfRunwayContamination_4 = value
        End Set
    End Property
    Public Property StateOfRunwayDepthOfDeposit_under100mm_4() As Single
        Get
            Return _stateOfRunwayDepthOfDeposit_under100mm_4
        End Get
        Set(ByVal value As Single)
            _stateOfRunwayDepthOfDeposit_under100mm_4 = value
        End Set
    End Property
    Public Property StateOfRunwayDepthOfDeposit_over100mm_4() As DepthOfDeposit_over100mm
        Get
            Return _stateOfRunwayDepthOfDeposit_over100mm_4
        End Get
        Set(ByVal value As DepthOfDeposit_over100mm)
            _stateOfRunwayDepthOfDeposit_over100mm_4 = value
        End Set
    End Property
    Public Property StateOfRunwayFrictionCoefficient_4() As Single
        Get
            Return _stateOfRunwayFrictionCoefficient_4
        End Get
        Set(ByVal value As Single)
            _stateOfRunwayFrictionCoefficient_4 = value
        End Set
    End Property
    Public Property StateOfRunwayBrakingAction_4() As RunwayBrakingActions
        Get
            Return _stateOfRunwayBrakingAction_4
        End Get
        Set(ByVal value As RunwayBrakingActions)
            _stateOfRunwayBrakingAction_4 = value
        End Set
    End Property
    Public Property StateOfRunway_isSNOCLO_snowClosed_4() As Boolean
        Get
            Return _stateOfRunway_isSNOCLO_snowClosed_4
        End Get
        Set(ByVal value As Boolean)
            _stateOfRunway_isSNOCLO_snowClosed_4 = value
        End Set
    End Property
    Public Property StateOfRunway_isCLRD_cleared_4() As Boolean
        Get
            Return _stateOfRunway_isCLRD_cleared_4
        End Get
        Set(ByVal value As Boolean)
            _stateOfRunway_isCLRD_cleared_4 = value
        End Set
    End Property

    Public Property IsNOSIG_noSignificantChanges() As Boolean
        Get
            Return _isNOSIG_noSignificantChanges
        End Get
        Set(ByVal value As Boolean)
            _isNOSIG_noSignificantChanges = value
        End Set
    End Property
    ''' <summary>
    ''' Nothing leaves the remark group out; any other value is written after RMK exactly as given.
    ''' </summary>
    Public Property RMK() As String
        Get
            Return _RMK
        End Get
        Set(ByVal value As String)
            _RMK = value
        End Set
    End Property

    Public Property ObservedWeather_Text() As String 'for overriding decoded value for observed weather group for special reasons
        Get
            Return _observedWeather_text
        End Get
        Set(ByVal value As String)
            _observedWeather_text = value
        End Set
    End Property
    Public Property RecentWeather_Text() As String 'for overriding decoded value for recent weather group for special reasons
        Get
            Return _recentWeather_text
        End Get
        Set(ByVal value As String)
            _recentWeather_text = value
        End Set
    End Property

#End Region


    ''' <summary>
    ''' Maps an okta count to a cloud amount for writing: 1 or 2 give FEW, 3 or 4 give SCT, 5 to 7
    ''' give BKN and 8 gives OVC. A count of 0 or above 8 gives NOT_SET. Example: 6 oktas gives
    ''' Brocken_BKN, which _clouds writes as BKN.
    ''' </summary>
    Private Function GetCloudAmount(ByVal value As Integer) As CloudAmounts
        If value = 0 Then Return CloudAmounts.NOT_SET
        If value <= 2 Then Return CloudAmounts.Few_FEW
        If value <= 4 Then Return CloudAmounts.Scattered_SCT
        If value <= 7 Then Return CloudAmounts.Brocken_BKN
        If value = 8 Then Return CloudAmounts.Overcast_OVC
        Return CloudAmounts.NOT_SET
    End Function
    ''' <summary>
    ''' Adds one cloud layer given as text, an okta count and a height. The type decides the slots:
    ''' CB and TCU go to the two additional slots, plain layers fill the three main slots and then
    ''' spill into the additional ones. A layer is dropped when no suitable slot is free, and
    ''' nothing is reordered here; _clouds sorts layers by height when writing.
    ''' </summary>
    Public Sub AddCloudGroup(ByVal amount As String, ByVal type As CloudTypes, ByVal height As String)

        ' TR is taken as a one-okta layer; the Integer 1 is stored into the String parameter as
        ' "1".
        If amount.ToUpper = "TR" Then
            amount = 1
        End If

        ' An amount that Val reads as 0, including blank or non-numeric text, adds no layer and
        ' leaves every slot unchanged.
        If Val(amount) = 0 Then Exit Sub
        ' The okta count is kept as a plain number in the CloudAmounts variable, so 6 stays 6;
        ' GetCloudAmount turns it into FEW to OVC only inside _clouds. A blank height reads as 0.
        Dim amountValue As CloudAmounts = Val(amount)
        Dim heightValue As Integer = Val(height)

        Select Case type
            Case CloudTypes.CB
                ' At most one CB layer is stored: if either additional slot already has type CB
                ' the new one is ignored. Otherwise it takes the first additional slot whose
                ' amount is unset, and it is lost if both already have amounts.
                If _additionalCloudGroup_CB_or_TCU_type_1 <> CloudTypes.CB AndAlso _additionalCloudGroup_CB_or_TCU_type_2 <> CloudTypes.CB Then
                    If _additionalCloudGroup_CB_or_TCU_amount_1 = CloudAmounts.NOT_SET Then
                        _additionalCloudGroup_CB_or_TCU_amount_1 = amountValue
                        _additionalCloudGroup_CB_or_TCU_type_1 = CloudTypes.CB
                        _additionalCloudGroup_CB_or_TCU_height_1 = heightValue
                    ElseIf _additionalCloudGroup_CB_or_TCU_amount_2 = CloudAmounts.NOT_SET Then
                        _additionalCloudGroup_CB_or_TCU_amount_2 = amountValue
                        _additionalCloudGroup_CB_or_TCU_type_2 = CloudTypes.CB
                        _additionalCloudGroup_CB_or_TCU_height_2 = heightValue
                    End If
                End If
            Case CloudTypes.TCU
                ' Only one TCU group is kept. It takes slot 1 when slot 1 has neither type nor
                ' amount, otherwise slot 2, replacing whatever slot 2 held.
                If _additionalCloudGroup_CB_or_TCU_type_1 <> CloudTypes.TCU AndAlso _additionalCloudGroup_CB_or_TCU_type_2 <> CloudTypes.TCU Then
                    If _additionalCloudGroup_CB_or_TCU_type_1 = CloudTypes.NOT_SET AndAlso _additionalCloudGroup_CB_or_TCU_amount_1 = CloudAmounts.NOT_SET Then
                        _additionalCloudGroup_CB_or_TCU_amount_1 = amountValue
                        _additionalCloudGroup_CB_or_TCU_type_1 = CloudTypes.TCU
                        _additionalCloudGroup_CB_or_TCU_height_1 = heightValue
                    Else
                        _additionalCloudGroup_CB_or_TCU_amount_2 = amountValue
                        _additionalCloudGroup_CB_or_TCU_type_2 = CloudTypes.TCU
                        _additionalCloudGroup_CB_or_TCU_height_2 = heightValue
                    End If
                End If
            ' Plain layers fill main slots 1, 2 and 3 by whichever amount is still NOT_SET, then
            ' additional slots 1 and 2; a sixth plain layer is dropped.
            Case CloudTypes.NOT_SET
                If _cloudAmount_1 = CloudAmounts.NOT_SET Then
                    _cloudAmount_1 = amountValue
                    _cloudHeight_1 = heightValue
                ElseIf _cloudAmount_2 = CloudAmounts.NOT_SET Then
                    _cloudAmount_2 = amountValue
                    _cloudHeight_2 = heightValue
                ElseIf _cloudAmount_3 = CloudAmounts.NOT_SET Then
                    _cloudAmount_3 = amountValue
                    _cloudHeight_3 = heightValue
                ElseIf _additionalCloudGroup_CB_or_TCU_amount_1 = CloudAmounts.NOT_SET Then
                    _additionalCloudGroup_CB_or_TCU_amount_1 = amountValue
                    _additionalCloudGroup_CB_or_TCU_height_1 = heightValue
                ElseIf _additionalCloudGroup_CB_or_TCU_amount_2 = CloudAmounts.NOT_SET Then
                    _additionalCloudGroup_CB_or_TCU_amount_2 = amountValue
                    _additionalCloudGroup_CB_or_TCU_height_2 = heightValue
                End If
        End Select

    End Sub


    ''' <summary>
    ''' Builds the report text from the fields in one pass, appending each group with its own
    ''' leading space, and returns it. errorCode is passed by reference and gains one bit per failed
    ''' check, bit 0 for the station and bits 1 to 3 for day, hour and minute; it is added to, never
    ''' reset. Example: a three-letter station and an unset minute add 1 + 8 = 9. The call also
    ''' raises flags on the object and logs the pressure.
    ''' </summary>
    Public Function GenerateReport(Optional ByRef errorCode As Integer = 0) As String
        Dim result As String = ""
        ' power is the bit number for the next raiseErrorCode call, so which bit a check sets
        ' depends only on the order of the calls below.
        Dim power As Integer = 0

        result = result & Title.ToString
        If _isCorrection = True Then
            result = result & " COR"
        End If

        ' The bit is set unless the station has exactly four characters; the station itself is
        ' still written whenever it is not Nothing.
        raiseErrorCode(If(_StationID?.Length = 4, False, True), errorCode, power)
        If _StationID IsNot Nothing Then
            result = result & " " & _StationID
        End If

        ' Day, hour and minute are checked only for -1, so a value such as 32 raises no bit and is
        ' written as it stands.
        raiseErrorCode(_day = -1, errorCode, power)
        raiseErrorCode(_hour = -1, errorCode, power)
        raiseErrorCode(_minute = -1, errorCode, power)

        result = result & " "
        ' Each part is two digits of the absolute value, or // when unset; day 5, hour 9 and
        ' minute 30 give 050930Z.
        If _day = -1 Then result = result & "//" Else result = result & Format(Math.Abs(_day), "00")
        If _hour = -1 Then result = result & "//" Else result = result & Format(Math.Abs(_hour), "00")
        If _minute = -1 Then result = result & "//" Else result = result & Format(Math.Abs(_minute), "00")
        result = result & "Z"
        ' NIL follows the time directly, and the remaining groups are still written after it.
        If _isReplication Then result = result & " NIL"
        If _isAuto Then result = result & " AUTO"

        Dim windSpeedKMH, gustyWindSpeedKMH As Integer
        ' Choose is one-based, so _speedUnit + 1 selects 3.6 for KMH, 1.9438444924406 for KT and 1
        ' for MPS, the factors from metres per second. The Decimal product is rounded half to even
        ' when stored in the Integer, which holds the speed in the report unit whatever its name.
        ' Example: 12 m/s in KT is 23.33, stored as 23.
        windSpeedKMH = WindSpeed_mps * CDec(Choose(_speedUnit + 1, 3.6, 1.9438444924406, 1))

        ' A speed below 2 in KMH, or below 1 in KT or MPS, counts as calm and writes 00000 with
        ' the unit. An unset speed of -1 also lands here because its product is negative, and
        ' writes ///// instead. Direction, gust and variable sector are then left out entirely.
        If windSpeedKMH < Choose(_speedUnit + 1, 2, 1, 1) Then
            If WindSpeed_mps >= 0 Then
                result = result & " 00000" & _speedUnit.ToString
            Else
                result = result & " /////" & _speedUnit.ToString
            End If
        Else
            ' VRB replaces the direction digits, and the variable sector group is then suppressed
            ' further down.
            If _isVRB_VariableWindDirection Then
                result = result & " VRB"
            Else
                ' Direction is rounded to the nearest 10 degrees, and a result of 0 is written as
                ' 360. Both 4 and 356 come out as 360. A direction left at -1 is written as ///.
                If _windDirection = -1 Then
                    result = result & " ///"
                ElseIf MyMath.round(Math.Abs(_windDirection) / 10, 0, MidpointRounding.AwayFromZero) * 10 = 0 Then
                    result = result & " 360"
                Else
                    result = result & " " & Format(Math.Abs(MyMath.round(_windDirection / 10, 0, MidpointRounding.AwayFromZero)) * 10, "000")
                End If
            End If

            ' A speed at or above the unit's limit is written as P99 for knots, P49 for m/s or
            ' P199 for km/h instead of the figure. Below the limit the figure takes at least two
            ' digits, so 7 is written 07 and 120 km/h is written 120.
            If _speedUnit = SpeedUnits.KT AndAlso windSpeedKMH >= 100 Then
                result = result & "P99"
            ElseIf _speedUnit = SpeedUnits.MPS AndAlso windSpeedKMH >= 50 Then
                result = result & "P49"
            ElseIf _speedUnit = SpeedUnits.KMH AndAlso windSpeedKMH >= 200 Then
                result = result & "P199"
            Else
                result = result & Format(Math.Abs(windSpeedKMH), "00")
            End If

            ' The gust is converted with the same factor and rounding. Example: 18 m/s in KT is
            ' 34.99, stored as 35, so a 12 m/s wind gusting 18 from 274 degrees gives 27023G35KT.
            gustyWindSpeedKMH = GustyWindSpeed_mps * CDec(Choose(_speedUnit + 1, 3.6, 1.9438444924406, 1))

            If _speedUnit = SpeedUnits.KT AndAlso gustyWindSpeedKMH >= 100 Then
                result = result & "GP99"
            ElseIf _speedUnit = SpeedUnits.MPS AndAlso gustyWindSpeedKMH >= 50 Then
                result = result & "GP49"
            ElseIf _speedUnit = SpeedUnits.KMH AndAlso gustyWindSpeedKMH >= 200 Then
                result = result & "GP199"
            Else
                ' An unset gust of -1 is skipped here, while a gust of 0 is still written as G00.
                If _gustyWindSpeed_mps >= 0 Then
                    result = result & "G" & Format(Math.Abs(gustyWindSpeedKMH), "00")
                End If
            End If
            result = result & _speedUnit.ToString

            ' The sector ends are rounded to tens like the main direction, so ends of 238 and 304
            ' give 240V300.
            If _isVRB_VariableWindDirection = False Then
                If _windDirection_dxdxdx > 0 OrElse _windDirection_dndndn > 0 Then
                    result = result & " " & Format(Math.Abs(MyMath.round(_windDirection_dndndn / 10, 0, MidpointRounding.AwayFromZero) * 10), "000") & "V" & Format(Math.Abs(MyMath.round(_windDirection_dxdxdx / 10, 0, MidpointRounding.AwayFromZero) * 10), "000")
                End If
            End If

        End If

        'cavok criteria:
        '1. visibility 10000m           vis >= 10000            OK
        '2. no weather                  value/no value          OK CHECKING ON WRITE WEATHER GROUP
        '3. no cloud                    value/no value          OK

        If _verticalVisibility < 0 Then
            ' CAVOK is considered only when vertical visibility is unset (negative) and visibility
            ' is at least 10000. It also needs no observed weather and no override text. Every
            ' cloud height must be unset or at least 1500 or the highest minimum sector altitude,
            ' whichever is greater, and there must be no CB.
            If _horisontalVisibility >= 10000 Then
                Dim cavokHeight As Integer = Math.Max(1500, _highestMinimumSectorAltitude)
                '    '    a. no significant weather
                '    '    b. no cloud below 1500
                If _observedWeather_text = "" AndAlso _observedWeather_1 = Weather.NOT_SET AndAlso _observedWeather_2 = Weather.NOT_SET AndAlso _observedWeather_3 = Weather.NOT_SET AndAlso
                    (_cloudHeight_1 < 0 OrElse _cloudHeight_1 >= cavokHeight) AndAlso (_cloudHeight_2 < 0 OrElse _cloudHeight_2 >= cavokHeight) AndAlso (_cloudHeight_3 < 0 OrElse _cloudHeight_3 >= cavokHeight) AndAlso
                    (_additionalCloudGroup_CB_or_TCU_height_1 < 0 OrElse _additionalCloudGroup_CB_or_TCU_height_1 >= cavokHeight) AndAlso (_additionalCloudGroup_CB_or_TCU_height_2 < 0 OrElse _additionalCloudGroup_CB_or_TCU_height_2 >= cavokHeight) AndAlso
                    _additionalCloudGroup_CB_or_TCU_type_1 <> CloudTypes.CB AndAlso _additionalCloudGroup_CB_or_TCU_type_2 <> CloudTypes.CB Then
                    ' Once set, CAVOK stays True on this object, so a later call on the same
                    ' instance still writes CAVOK unless the caller sets IsCAVOK back to False.
                    _isCAVOK = True
                End If
            Else
                'NSC
                If _cloudAmount_1 = CloudAmounts.NOT_SET AndAlso _cloudAmount_2 = CloudAmounts.NOT_SET AndAlso _cloudAmount_3 = CloudAmounts.NOT_SET AndAlso
                 _additionalCloudGroup_CB_or_TCU_amount_1 = CloudAmounts.NOT_SET AndAlso _additionalCloudGroup_CB_or_TCU_amount_2 = CloudAmounts.NOT_SET Then
                    ' This branch runs only with vertical visibility negative, so -1 leaves SKC
                    ' alone, while another negative value such as -2 marks the sky clear when no
                    ' layer is stored at all.
                    If _verticalVisibility <> -1 Then
                        _isSKC_skyClear = True
                    End If
                Else
                    ' NSC is set when no stored layer is at or below the AboveHeight value read
                    ' through GetRegKey. The setting is read again for each layer tested, and
                    ' OrElse stops at the first low layer. If the setting were 1500, layers at
                    ' 1800 and 2400 would give NSC, while a layer at 1500 would not.
                    If Not ((_cloudAmount_1 <> CloudAmounts.NOT_SET AndAlso _cloudHeight_1 <= GetRegKey("Software\Lordabex\AWS\Config", "AboveHeight")) OrElse
                    (_cloudAmount_2 <> CloudAmounts.NOT_SET AndAlso _cloudHeight_2 <= GetRegKey("Software\Lordabex\AWS\Config", "AboveHeight")) OrElse
                    (_cloudAmount_3 <> CloudAmounts.NOT_SET AndAlso _cloudHeight_3 <= GetRegKey("Software\Lordabex\AWS\Config", "AboveHeight")) OrElse
                    (_additionalCloudGroup_CB_or_TCU_amount_1 <> CloudAmounts.NOT_SET AndAlso _additionalCloudGroup_CB_or_TCU_height_1 <= GetRegKey("Software\Lordabex\AWS\Config", "AboveHeight")) OrElse
                    (_additionalCloudGroup_CB_or_TCU_amount_2 <> CloudAmounts.NOT_SET AndAlso _additionalCloudGroup_CB_or_TCU_height_2 <= GetRegKey("Software\Lordabex\AWS\Config", "AboveHeight"))) Then
                        _isNSC_noSignificantCloud = True
                    End If
                End If

            End If

        End If

        ' The flag is raised when vertical visibility is 0 or more; otherwise it is left as it
        ' was, so ordinary cloud layers are written without a VV group.
        If _verticalVisibility >= 0 Then _isSkyObscured = True

        ' CAVOK replaces visibility, present weather and cloud; RVR_Text, the temperatures and all
        ' later groups are still written.
        If _isCAVOK Then
            result = result & " CAVOK"
        Else

            ' With no prevailing visibility the minimum visibility is written alone with the same
            ' rounding, or //// if it is unset too.
            If _horisontalVisibility = -1 Then
                If _minimumVisibility > -1 Then
                    Dim v As Integer = _minimumVisibility
                    ' Visibility is rounded down into report steps by integer division: 50 up to
                    ' 800, 100 up to 5000, 1000 up to 9999, and anything above becomes 9999.
                    ' Examples: 780 gives 0750, 3450 gives 3400, 7600 gives 7000 and 12000 gives
                    ' 9999.
                    If v <= 800 Then
                        v = (v \ 50) * 50
                    ElseIf v <= 5000 Then
                        v = (v \ 100) * 100
                    ElseIf v <= 9999 Then
                        v = (v \ 1000) * 1000
                    Else
                        v = 9999
                    End If
                    ' The direction's enum name is appended unless it is not set, so 1200 with
                    ' SW gives "1200SW".
                    result = result & " " & Format(v, "0000") & IIf(_minimumVisibilityDirection = EightDirections.NOT_SET, "", _minimumVisibilityDirection.ToString)
                Else
                    result = result & " ////"
                End If
            Else
                ' Same rounding steps for the prevailing visibility, written as four digits after
                ' a space.
                Dim v As Integer = _horisontalVisibility
                If v <= 800 Then
                    v = (v \ 50) * 50
                ElseIf v <= 5000 Then
                    v = (v \ 100) * 100
                ElseIf v <= 9999 Then
                    v = (v \ 1000) * 1000
                Else
                    v = 9999
                End If
                result = result & " " & Format(v, "0000")
                ' A set minimum visibility follows as a second group with the same rounding, for
                ' example 4500 1200NE.
                If _minimumVisibility > -1 Then
                    v = _minimumVisibility
                    If v <= 800 Then
                        v = (v \ 50) * 50
                    ElseIf v <= 5000 Then
                        v = (v \ 100) * 100
                    ElseIf v <= 9999 Then
                        v = (v \ 1000) * 1000
                    Else
                        v = 9999
                    End If
                    result = result & " " & Format(v, "0000") & IIf(_minimumVisibilityDirection = EightDirections.NOT_SET, "", _minimumVisibilityDirection.ToString)
                End If
            End If
            ' NDV is attached to the last visibility group without a space, as in 9999NDV; it is
            ' not written under CAVOK.
            If _isNDV_noDirectionalVariations Then result = result & "NDV"
        End If

        ' Appended as given after the visibility group or CAVOK.
        If RVR_Text.Trim <> "" Then
            result = result & RVR_Text
        End If

        ' Present weather and cloud are written only when CAVOK is not set.
        If _isCAVOK = False Then

            ' Override text replaces all three decoded weather slots.
            If _observedWeather_text <> "" Then
                result = result & " " & _observedWeather_text
            Else
                'check if no observed weather is acceptable
                If _observedWeather_1 = Weather.NOT_SET Then
                    'weather is missing
                    'only few test cases when no weather is appropriate: when visibility is between 5000 and 10000 or sky is not clear
                    If (_horisontalVisibility > 5000 AndAlso _horisontalVisibility < 10000) OrElse _cloudAmount_2 <> CloudAmounts.NOT_SET OrElse _cloudAmount_3 <> CloudAmounts.NOT_SET OrElse
                    _additionalCloudGroup_CB_or_TCU_amount_1 <> CloudAmounts.NOT_SET OrElse _cloudAmount_1 <> CloudAmounts.NOT_SET OrElse _additionalCloudGroup_CB_or_TCU_amount_2 <> CloudAmounts.NOT_SET Then

                    Else
                        ' Slashes are written only when slot 1 is unset, visibility is not between
                        ' 5000 and 10000 exclusive, and no cloud amount is stored. For example
                        ' visibility 3000 with no layers gives //, while any stored layer leaves
                        ' the group out.
                        result = result & " //"
                    End If
                Else
                    ' Each slot is decoded by AddWeather, and unset slots add nothing, so two set
                    ' slots give two groups separated by a space.
                    AddWeather(_observedWeather_1, result)
                    AddWeather(_observedWeather_2, result)
                    AddWeather(_observedWeather_3, result)
                End If
            End If

            ' Only one cloud form is written, chosen in this order: NSC, NCD, SKC, then the
            ' obscured-sky forms, then plain layers from _clouds.
            If _isNSC_noSignificantCloud Then
                result = result & " NSC"
            Else
                If _isNCD_noCloudDetected Then
                    result = result & " NCD"
                Else
                    If _isSKC_skyClear Then
                        result = result & " SKC"
                    Else
                        If _isSkyObscured Then
                            ' With -2 an obscured sky prints its layers as if it were not
                            ' obscured.
                            If _verticalVisibility = -2 Then
                                result = result & _clouds()
                            ElseIf _verticalVisibility = -1 Then
                                ' With -1 a manned report writes VV/// and then the layers, while
                                ' an automatic one writes the layers only.
                                If Not _isAuto Then result = result & " VV///"
                                result = result & _clouds()
                            ElseIf _verticalVisibility >= 0 Then
                                ' Vertical visibility is divided by 30 with integer division, so
                                ' 300 gives VV010 and 95 gives VV003.
                                result = result & " VV" & Format(Math.Abs(_verticalVisibility \ 30), "000")
                            End If
                        Else
                            ' Without the obscured flag the layers come from _clouds, which writes
                            ' ////// when no layer survives its filter.
                            result = result & _clouds()
                        End If
                    End If
                End If
            End If
        End If

        ' This space separates the temperature group from what came before, since that group adds
        ' no space of its own.
        result = result & " "

        ' An unset air temperature writes ///, which includes the slash that separates it from the
        ' dew point, so with both unset the group is /////.
        If _airTemperature = -9999 Then
            result = result & "///"
        Else
            If _airTemperature < 0 Then result = result & "M"
            ' The sign comes from the stored value before rounding to whole degrees, so 21.3 gives
            ' 21/, -2.6 gives M03/ and -0.4 gives M00/.
            result = result & Format(Math.Abs(MyMath.round(_airTemperature, 0, MidpointRounding.AwayFromZero)), "00") & "/"
        End If

        If _dewPoint = -9999 Then
            result = result & "//"
        Else
            If _dewPoint < 0 Then result = result & "M"
            ' The dew point follows the same rule with no trailing slash, so 21.3 and -2.6
            ' together give 21/M03.
            result = result & Format(Math.Abs(MyMath.round(_dewPoint, 0, MidpointRounding.AwayFromZero)), "00")
        End If

        result = result & " Q"
        If _QNH_pressure = -9999 Then
            result = result & "////"
        Else
            ' QNH is cut down with Math.Floor rather than rounded and written as four digits after
            ' Q, so 1013.9 gives Q1013 and 998.4 gives Q0998.
            result = result & Format(Math.Abs(Math.Floor(_QNH_pressure)), "0000")
        End If
        ' The stored pressure is logged on every report.
        WriteLogStandardReports("_QNH_pressure=" & _QNH_pressure)

        If _QNH_pressure_Inch <> -9999 Then
            ' The A group appears only once an inch value has been set. -1 writes A////; otherwise
            ' hundredths of an inch are rounded, so 29.92 gives A2992.
            If _QNH_pressure_Inch = -1 Then result = result & " A////" Else result = result & " A" & Format(Math.Abs(MyMath.round(_QNH_pressure_Inch * 100, 0, MidpointRounding.AwayFromZero)), "0000")
        End If

        ' Recent weather comes only from the override text, written as RE plus the text, so text
        ' TSRA gives RETSRA.
        If _recentWeather_text <> "" Then
            result = result & " RE" & _recentWeather_text
        End If

        'WindShear_Text
        If WindShear_Text.Trim <> "" Then
            ' Appended as given, so the caller supplies the leading space.
            result = result & WindShear_Text
        End If

        ' The sea group appears when either temperature or state is set. Temperature 18 with state
        ' Moderate gives W18/S4, a missing temperature writes W//, a missing state writes /S/, and
        ' a negative temperature gets M.
        If _seaTemperature <> -9999 OrElse _seaState <> SeaStates.NOT_SET Then
            If _seaTemperature = -9999 Then
                result = result & " W//"
            Else
                result = result & " W" & IIf(_seaTemperature < 0, "M", "") & Format(Math.Abs(MyMath.round(_seaTemperature, 0, MidpointRounding.AwayFromZero)), "00")
            End If
            If _seaState = SeaStates.NOT_SET Then
                result = result & "/S/"
            Else
                result = result & "/S" & Format(Val(_seaState), "0")
            End If
        End If

        If RunwayState_Text.Trim <> "" Then
            ' Appended as given, after the sea group and before NOSIG.
            result = result & RunwayState_Text
        End If

        ' NOSIG comes after every runway and sea group and before the remarks.
        If _isNOSIG_noSignificantChanges Then
            result = result & " NOSIG"
        End If

        If _RMK IsNot Nothing Then
            result = result & " RMK " & _RMK
        End If


        Return result
    End Function

    ''' <summary>
    ''' Builds the cloud layer groups from the five amount slots. It collects the set ones, sorts
    ''' them by height, drops plain layers too thin for their place, merges a CB and a TCU at one
    ''' height, and writes each as amount code, three-digit height and suffix. Example: 1 okta at
    ''' 300, 2 at 900, 7 at 2400 and a CB of 3 at 1500 give FEW010 SCT050CB BKN080, the 900 layer
    ''' being dropped.
    ''' </summary>
    Private Function _clouds() As String
        ' Each entry is {amount in oktas, type, height}; plain main slots use -1 as the type.
        Dim cloudGroup As New List(Of Integer())
        Dim result As String

        ' Main slots are added before the additional ones, and OrderBy keeps that order for equal
        ' heights, so a plain layer is placed ahead of a CB at the same height.
        If _cloudAmount_1 <> CloudAmounts.NOT_SET Then cloudGroup.Add(New Integer() {_cloudAmount_1, -1, _cloudHeight_1})
        If _cloudAmount_2 <> CloudAmounts.NOT_SET Then cloudGroup.Add(New Integer() {_cloudAmount_2, -1, _cloudHeight_2})
        If _cloudAmount_3 <> CloudAmounts.NOT_SET Then cloudGroup.Add(New Integer() {_cloudAmount_3, -1, _cloudHeight_3})
        If _additionalCloudGroup_CB_or_TCU_amount_1 <> CloudAmounts.NOT_SET Then cloudGroup.Add(New Integer() {_additionalCloudGroup_CB_or_TCU_amount_1, _additionalCloudGroup_CB_or_TCU_type_1, _additionalCloudGroup_CB_or_TCU_height_1})
        If _additionalCloudGroup_CB_or_TCU_amount_2 <> CloudAmounts.NOT_SET Then cloudGroup.Add(New Integer() {_additionalCloudGroup_CB_or_TCU_amount_2, _additionalCloudGroup_CB_or_TCU_type_2, _additionalCloudGroup_CB_or_TCU_height_2})

        cloudGroup = cloudGroup.OrderBy(Function(grp) grp(2)).ToList

        ' w counts plain layers kept so far and c counts CB or TCU entries passed, so w + c is the
        ' current index. Removing an entry leaves the index where it is, and the next entry moves
        ' into that place.
        Dim w As Integer = 0
        Dim c As Integer = 0
        Do While w + c < cloudGroup.Count
            If cloudGroup(w + c)(1) = -1 Then 'check only weather clouds
                ' The nth plain layer from the bottom needs at least 1, 3 or 5 oktas for n = 1, 2
                ' or 3; from the fourth on the limit is 9, which no count meets, so at most three
                ' plain layers are written. CB and TCU entries are never removed here.
                If cloudGroup(w + c)(0) < IIf(w * 2 + 1 <= 5, w * 2 + 1, 9) Then
                    cloudGroup.RemoveAt(w + c)
                Else
                    w += 1
                End If
            Else
                c += 1
            End If
        Loop

        ' Sorting again keeps the list ordered by height before the merge and the writing.
        cloudGroup = cloudGroup.OrderBy(Function(grp) grp(2)).ToList


        ' A CB and a TCU at the same height merge into the CB entry with their eighths added, and
        ' the TCU entry is dropped. Example: CB 2 plus TCU 3 becomes 5, written as BKN with the CB
        ' suffix. The merge runs only when both additional groups have an amount set, so both
        ' entries are in the list for First. A sum over 8 maps to NOT_SET in GetCloudAmount.
        If _additionalCloudGroup_CB_or_TCU_amount_1 <> CloudAmounts.NOT_SET AndAlso _additionalCloudGroup_CB_or_TCU_amount_2 <> CloudAmounts.NOT_SET AndAlso
                            _additionalCloudGroup_CB_or_TCU_height_1 = _additionalCloudGroup_CB_or_TCU_height_2 AndAlso ((_additionalCloudGroup_CB_or_TCU_type_1 = CloudTypes.CB AndAlso _additionalCloudGroup_CB_or_TCU_type_2 = CloudTypes.TCU) OrElse
                            (_additionalCloudGroup_CB_or_TCU_type_1 = CloudTypes.TCU AndAlso _additionalCloudGroup_CB_or_TCU_type_2 = CloudTypes.CB)) Then

            ' The entry is an Integer array held by reference, so adding the TCU amount to cbGroup
            ' changes the CB entry inside the list itself.
            Dim cbGroup As Integer() = cloudGroup.First(Function(grp) grp(1) = 1)
            cbGroup(0) += cloudGroup.First(Function(grp) grp(1) = 2)(0)
            cloudGroup.RemoveAll(Function(grp) grp(1) = 2)
        End If

        ' Okta counts become CloudAmounts numbers 1 to 4 here, which the Choose below turns into
        ' FEW, SCT, BKN or OVC.
        cloudGroup.ForEach(Sub(grp) grp(0) = GetCloudAmount(grp(0)))

        ' Heights up to 3000 are divided by 30; above that the figure is 100 plus 10 for each full
        ' 300 beyond 3000. So 900 gives 030, 3000 gives 100 and 4500 gives 150. The suffix comes
        ' from Choose(type + 2), empty for -1, CB for 1 and TCU for 2, and groups are joined with
        ' single spaces.
        result = String.Join(" ", cloudGroup.Select(Function(grp) Choose(grp(0), "FEW", "SCT", "BKN", "OVC") & IIf(Math.Abs(grp(2)) <= 3000, Format(Math.Abs(grp(2)) \ 30, "000"), Format(100 + ((Math.Abs(grp(2)) - 3000) \ 300) * 10, "000")) & Choose(grp(1) + 2, "", "", "CB", "TCU")).ToArray)

        If result.Length > 0 Then
            result = " " & result
        Else
            ' With no surviving layer the six-slash group is written instead.
            result = " //////"
        End If

        Return result
    End Function

    ''' <summary>
    ''' Appends one present-weather group, with a leading space, to result, which is passed by
    ''' reference. It takes the summed Weather value apart in report order: intensity or proximity,
    ''' descriptor, precipitation codes, then obscuration or other phenomenon. Example: 102 is 2 +
    ''' 28 + 72 and is written +TSRA.
    ''' </summary>
    Private Sub AddWeather(ByVal weatherValue As Weather, ByRef result As String)
        If weatherValue > Weather.NOT_SET Then
            result = result & " "

            ' Value Mod 4 is the intensity part; 0 writes no sign.
            Select Case weatherValue Mod 4
                Case 1 : result = result & "-"
                Case 2 : result = result & "+"
                Case 3 : result = result & "VC"
            End Select

            ' Mod 36 removes every precipitation and obscuration part, since those are multiples
            ' of 36, and dividing by 4 and multiplying back leaves the descriptor. For 102, 102
            ' Mod 36 is 30 and 30 \ 4 * 4 is 28, giving TS.
            Select Case ((weatherValue Mod 36) \ 4) * 4
                Case 4 : result = result & "MI"
                Case 8 : result = result & "BC"
                Case 12 : result = result & "PR"
                Case 16 : result = result & "DR"
                Case 20 : result = result & "BL"
                Case 24 : result = result & "SH"
                Case 28 : result = result & "TS"
                Case 32 : result = result & "FZ"
                Case Else
            End Select

            ' Mod 18432 drops the obscuration part and \ 36 drops intensity and descriptor,
            ' leaving the precipitation bit mask; 102 gives 2, the RA bit.
            Dim bits As Integer = (weatherValue Mod 18432) \ 36
            Dim precipitation, obscuration As String
            Dim precipitationCodes As String() = {"DZ", "RA", "SN", "SG", "IC", "PL", "GR", "GS", "UP"}

            precipitation = ""
            ' Bits are tested from the highest down and each code is put in front of the text
            ' built so far, so codes come out in declared order: a mask of 6 gives RASN, not SNRA.
            For i As Integer = 8 To 0 Step -1
                If bits >= 2 ^ i Then
                    precipitation = precipitationCodes(i) & precipitation
                    bits -= 2 ^ i
                End If
            Next
            result = result & precipitation

            obscuration = ""


            ' Value \ 18432 picks the single obscuration or other code; a value below 18432
            ' matches no case and adds nothing.
            Select Case (weatherValue \ 18432) * 18432
                Case 18432 : obscuration = "BR"
                Case 36864 : obscuration = "FG"
                Case 55296 : obscuration = "FU"
                Case 73728 : obscuration = "VA"
                Case 92160 : obscuration = "DU"
                Case 110592 : obscuration = "SA"
                Case 129024 : obscuration = "HZ"

                Case 147456 : obscuration = "PO"
                Case 165888 : obscuration = "SQ"
                Case 184320 : obscuration = "FC"
                Case 202752 : obscuration = "SS"
                Case 221184 : obscuration = "DS"
            End Select

            result = result & obscuration

        End If
    End Sub

    ''' <summary>
    ''' Adds 2^power to errorCode when state is True, then moves power to the next bit either way,
    ''' so each check keeps its own bit even when it passes.
    ''' </summary>
    Private Sub raiseErrorCode(ByVal state As Boolean, ByRef errorCode As Integer, ByRef power As Integer)
        If state Then errorCode += 2 ^ power
        power += 1
    End Sub

    ''' <summary>
    ''' Sets one field from a loosely typed value and returns without any change when the value is
    ''' missing or outside the optional limits. Numbers go through Val, flags through CBool, and
    ''' codes for weather, cloud, direction and runway side through lookups in comma-separated
    ''' lists. Text that an Enum.Parse branch cannot read makes it throw, and nothing here catches
    ''' that.
    ''' </summary>
    Public Sub SetParameter(ByVal parameter As Parameters, ByVal value As Object, Optional ByVal minimum As Object = Nothing, Optional ByVal maximum As Object = Nothing)

        Dim inputValue As Object = value
        ' Nothing, blank text, the numbers -9999, -99999 and -999999, and NaN are taken as no
        ' reading, so the field keeps whatever it held before.
        If inputValue Is Nothing OrElse CStr(inputValue).Trim = "" OrElse Val(inputValue) = -9999 OrElse Val(inputValue) = -99999 OrElse Val(inputValue) = -999999 OrElse Single.IsNaN(Val(inputValue)) OrElse Double.IsNaN(Val(inputValue)) Then Exit Sub
        ' The limits compare Val of the input, so text that is not a number counts as 0; with a
        ' maximum of 9999, an input of 15000 is dropped and the old value stays.
        If minimum IsNot Nothing AndAlso Val(inputValue) < Val(minimum) Then Exit Sub
        If maximum IsNot Nothing AndAlso Val(inputValue) > Val(maximum) Then Exit Sub

        Select Case parameter


            ' Any text containing SP, such as speci, or the number 1 selects SPECI; everything
            ' else selects METAR.
            Case Parameters.Title : Title = If(CStr(inputValue).Trim.ToUpper.Contains("SP") OrElse Val(inputValue) = 1, Titles.SPECI, Titles.METAR)
            ' Assigned with the runtime's Boolean conversion, so True, False or a number, where
            ' nonzero means True, are accepted.
            Case Parameters.IsCorrection : IsCorrection = inputValue
            Case Parameters.IsSpecial : IsSpecial = inputValue
            ' Trimmed and upper-cased before storing; GenerateReport checks the length later.
            Case Parameters.StationID : StationID = CStr(inputValue).Trim.ToUpper
            Case Parameters.IsReplication : IsReplication = inputValue


            ' Val ignores text after the leading number, so 05Z becomes 5, and a fractional result
            ' is rounded half to even on assignment.
            Case Parameters.Day : Day = Val(inputValue)
            Case Parameters.Hour : Hour = Val(inputValue)
            Case Parameters.Minute : Minute = Val(inputValue)
            Case Parameters.IsAuto : IsAuto = CBool(inputValue)


            ' Unlike the other numbers this one is assigned without Val, so the runtime converts
            ' it; numeric text such as 274 becomes 274.
            Case Parameters.WindDirection : WindDirection = inputValue
            Case Parameters.IsVRB_VariableWindDirection : IsVRB_VariableWindDirection = CBool(inputValue)
            Case Parameters.WindSpeed_mps : WindSpeed_mps = Val(inputValue)
            Case Parameters.GustyWindSpeed_mps : GustyWindSpeed_mps = Val(inputValue)
            ' Text is read by its letters: K with T gives KT, as in KT or KTS; K without T gives
            ' KMH; S without K gives MPS, as in MPS or M/S. Other input falls to the numbers 0, 1
            ' and 2 in SpeedUnits order, and any other number is stored as it is.
            Case Parameters.SpeedUnit : SpeedUnit = IIf(CStr(inputValue).ToUpper.Contains("K"), IIf(CStr(inputValue).ToUpper.Contains("T"), SpeedUnits.KT, SpeedUnits.KMH), IIf(CStr(inputValue).ToUpper.Contains("S"), SpeedUnits.MPS, IIf(Val(inputValue) = 0, SpeedUnits.KMH, IIf(Val(inputValue) = 1, SpeedUnits.KT, IIf(Val(inputValue) = 2, SpeedUnits.MPS, inputValue)))))

            Case Parameters.WindDirection_dndndn : WindDirection_dndndn = Val(inputValue)
            Case Parameters.WindDirection_dxdxdx : WindDirection_dxdxdx = Val(inputValue)

            Case Parameters.HorisontalVisibility : HorisontalVisibility = Val(inputValue)
            Case Parameters.IsNDV_noDirectionalVariations : IsNDV_noDirectionalVariations = CBool(inputValue)

            Case Parameters.MinimumVisibility : MinimumVisibility = Val(inputValue)
            ' Names come in pairs, and index \ 2 gives the EightDirections value. Both orders
            ' work, so "NE" and "EN" are the same, and "NN" reads as N. An unknown name gives
            ' NOT_SET.
            Case Parameters.MinimumVisibilityDirection : If TypeOf inputValue Is String Then MinimumVisibilityDirection = (Array.FindIndex("N,NN,NE,EN,E,EE,SE,ES,S,SS,SW,WS,W,WW,NW,WN".Split(","c), Function(item) item = CStr(inputValue).Trim.ToUpper) + 2) \ 2 - 1 Else MinimumVisibilityDirection = inputValue


            ' Runway numbers are kept as trimmed text, so leading zeros such as 09 survive.
            Case Parameters.RunwayNumber_1 : RunwayNumber_1 = CStr(inputValue).Trim
            ' Names come in threes, and index \ 3 gives the ParallelRunways value: 0 is C, 1 is L,
            ' 2 is R, 3 is LL and 4 is RR. The list order must follow the enum numbers. An unknown
            ' name gives NOT_SET.
            Case Parameters.RunwayParallelCode_1 : If TypeOf inputValue Is String Then RunwayParallelCode_1 = (Array.FindIndex("C,CENTER,CENTRE,L,LEFT,LFET,R,RIGHT,RIGHT,LL,LLEFT,LFETLEFT,RR,RRIGHT,RIGHTRIGHT".Split(","c), Function(item) item = CStr(inputValue).Trim.ToUpper) + 3) \ 3 - 1 Else RunwayParallelCode_1 = inputValue

            Case Parameters.RunwayVisualRange_mean1st5m_1 : RunwayVisualRange_mean1st5m_1 = Val(inputValue)
            Case Parameters.RunwayVisualRange_mean2nd5m_1 : RunwayVisualRange_mean2nd5m_1 = Val(inputValue)
            Case Parameters.RunwayVisualRange_mean10m_1 : RunwayVisualRange_mean10m_1 = Val(inputValue)
            Case Parameters.RunwayVisualRange_minimum10m_mean1m_1 : RunwayVisualRange_minimum10m_mean1m_1 = Val(inputValue)
            Case Parameters.RunwayVisualRange_maximum10m_mean1m_1 : RunwayVisualRange_maximum10m_mean1m_1 = Val(inputValue)
            Case Parameters.RunwayVisualRange_current_1 : RunwayVisualRange_current_1 = Val(inputValue)
            Case Parameters.RunwayVisualRange_minimumDeviceRange_1 : RunwayVisualRange_minimumDeviceRange_1 = Val(inputValue)
            Case Parameters.RunwayVisualRange_maximumDeviceRange_1 : RunwayVisualRange_maximumDeviceRange_1 = Val(inputValue)

            ' Same side lookup as slot 1: C, L, R, LL or RR or their spelled-out forms, and any
            ' other text gives NOT_SET.
            Case Parameters.RunwayNumber_2 : RunwayNumber_2 = CStr(inputValue).Trim
            Case Parameters.RunwayParallelCode_2 : If TypeOf inputValue Is String Then RunwayParallelCode_2 = (Array.FindIndex("C,CENTER,CENTRE,L,LEFT,LFET,R,RIGHT,RIGHT,LL,LLEFT,LFETLEFT,RR,RRIGHT,RIGHTRIGHT".Split(","c), Function(item) item = CStr(inputValue).Trim.ToUpper) + 3) \ 3 - 1 Else RunwayParallelCode_2 = inputValue

            Case Parameters.RunwayVisualRange_mean1st5m_2 : RunwayVisualRange_mean1st5m_2 = Val(inputValue)
            Case Parameters.RunwayVisualRange_mean2nd5m_2 : RunwayVisualRange_mean2nd5m_2 = Val(inputValue)
            Case Parameters.RunwayVisualRange_mean10m_2 : RunwayVisualRange_mean10m_2 = Val(inputValue)
            Case Parameters.RunwayVisualRange_minimum10m_mean1m_2 : RunwayVisualRange_minimum10m_mean1m_2 = Val(inputValue)
            Case Parameters.RunwayVisualRange_maximum10m_mean1m_2 : RunwayVisualRange_maximum10m_mean1m_2 = Val(inputValue)
            Case Parameters.RunwayVisualRange_current_2 : RunwayVisualRange_current_2 = Val(inputValue)
            Case Parameters.RunwayVisualRange_minimumDeviceRange_2 : RunwayVisualRange_minimumDeviceRange_2 = Val(inputValue)
            Case Parameters.RunwayVisualRange_maximumDeviceRange_2 : RunwayVisualRange_maximumDeviceRange_2 = Val(inputValue)

            Case Parameters.RunwayNumber_3 : RunwayNumber_3 = CStr(inputValue).Trim
            Case Parameters.RunwayParallelCode_3 : If TypeOf inputValue Is String Then RunwayParallelCode_3 = (Array.FindIndex("C,CENTER,CENTRE,L,LEFT,LFET,R,RIGHT,RIGHT,LL,LLEFT,LFETLEFT,RR,RRIGHT,RIGHTRIGHT".Split(","c), Function(item) item = CStr(inputValue).Trim.ToUpper) + 3) \ 3 - 1 Else RunwayParallelCode_3 = inputValue

            Case Parameters.RunwayVisualRange_mean1st5m_3 : RunwayVisualRange_mean1st5m_3 = Val(inputValue)
            Case Parameters.RunwayVisualRange_mean2nd5m_3 : RunwayVisualRange_mean2nd5m_3 = Val(inputValue)
            Case Parameters.RunwayVisualRange_mean10m_3 : RunwayVisualRange_mean10m_3 = Val(inputValue)
            Case Parameters.RunwayVisualRange_minimum10m_mean1m_3 : RunwayVisualRange_minimum10m_mean1m_3 = Val(inputValue)
            Case Parameters.RunwayVisualRange_maximum10m_mean1m_3 : RunwayVisualRange_maximum10m_mean1m_3 = Val(inputValue)
            Case Parameters.RunwayVisualRange_current_3 : RunwayVisualRange_current_3 = Val(inputValue)
            Case Parameters.RunwayVisualRange_minimumDeviceRange_3 : RunwayVisualRange_minimumDeviceRange_3 = Val(inputValue)
            Case Parameters.RunwayVisualRange_maximumDeviceRange_3 : RunwayVisualRange_maximumDeviceRange_3 = Val(inputValue)

            Case Parameters.RunwayNumber_4 : RunwayNumber_4 = CStr(inputValue).Trim
            Case Parameters.RunwayParallelCode_4 : If TypeOf inputValue Is String Then RunwayParallelCode_4 = (Array.FindIndex("C,CENTER,CENTRE,L,LEFT,LFET,R,RIGHT,RIGHT,LL,LLEFT,LFETLEFT,RR,RRIGHT,RIGHTRIGHT".Split(","c), Function(item) item = CStr(inputValue).Trim.ToUpper) + 3) \ 3 - 1 Else RunwayParallelCode_4 = inputValue

            Case Parameters.RunwayVisualRange_mean1st5m_4 : RunwayVisualRange_mean1st5m_4 = Val(inputValue)
            Case Parameters.RunwayVisualRange_mean2nd5m_4 : RunwayVisualRange_mean2nd5m_4 = Val(inputValue)
            Case Parameters.RunwayVisualRange_mean10m_4 : RunwayVisualRange_mean10m_4 = Val(inputValue)
            Case Parameters.RunwayVisualRange_minimum10m_mean1m_4 : RunwayVisualRange_minimum10m_mean1m_4 = Val(inputValue)
            Case Parameters.RunwayVisualRange_maximum10m_mean1m_4 : RunwayVisualRange_maximum10m_mean1m_4 = Val(inputValue)
            Case Parameters.RunwayVisualRange_current_4 : RunwayVisualRange_current_4 = Val(inputValue)
            Case Parameters.RunwayVisualRange_minimumDeviceRange_4 : RunwayVisualRange_minimumDeviceRange_4 = Val(inputValue)
            Case Parameters.RunwayVisualRange_maximumDeviceRange_4 : RunwayVisualRange_maximumDeviceRange_4 = Val(inputValue)


            ' Weather may be given as a Weather value, a number, or text.
            Case Parameters.ObservedWeather_1
                If TypeOf inputValue Is String Then
                    ' Text longer than two characters goes to Enum.Parse after upper-casing; a
                    ' number of three or more digits written as text, such as 102, parses to that
                    ' summed value.
                    If CStr(inputValue).Trim.Length > 2 Then
                        ObservedWeather_1 = System.Enum.Parse(GetType(Weather), CStr(inputValue).Trim.ToUpper)
                    Else
                        ' A two-character code is looked up in a list of code and value pairs:
                        ' FindIndex finds the code, \ 2 * 2 + 1 moves to the value after it, and
                        ' Val reads that value. Example: RA is at index 24, so index 25 holds 72,
                        ' PRECIPITATION_Rain_RA. One code sets one part only, so combinations are
                        ' passed as their summed number.
                        ObservedWeather_1 = Val("-,1,+,2,VC,3,MI,4,BC,8,PR,12,DR,16,BL,20,SH,24,TS,28,FZ,32,DZ,36,RA,72,SN,144,SG,288,IC,576,PL,1152,GR,2304,GS,4608,UP,9216,BR,18432,FG,36864,FU,55296,VA,73728,DU,92160,SA,110592,HZ,129024,PO,147456,SQ,165888,FC,184320,SS,202752,DS,221184".Split(","c)((Array.FindIndex("-,1,+,2,VC,3,MI,4,BC,8,PR,12,DR,16,BL,20,SH,24,TS,28,FZ,32,DZ,36,RA,72,SN,144,SG,288,IC,576,PL,1152,GR,2304,GS,4608,UP,9216,BR,18432,FG,36864,FU,55296,VA,73728,DU,92160,SA,110592,HZ,129024,PO,147456,SQ,165888,FC,184320,SS,202752,DS,221184".Split(","c), Function(item) item = CStr(inputValue).Trim.ToUpper) \ 2) * 2 + 1))
                    End If
                Else
                    ObservedWeather_1 = inputValue
                End If
            ' Slots 2 and 3 convert text exactly as slot 1 does.
            Case Parameters.ObservedWeather_2
                If TypeOf inputValue Is String Then
                    If CStr(inputValue).Trim.Length > 2 Then
                        ObservedWeather_2 = System.Enum.Parse(GetType(Weather), CStr(inputValue).Trim.ToUpper)
                    Else
                        ObservedWeather_2 = Val("-,1,+,2,VC,3,MI,4,BC,8,PR,12,DR,16,BL,20,SH,24,TS,28,FZ,32,DZ,36,RA,72,SN,144,SG,288,IC,576,PL,1152,GR,2304,GS,4608,UP,9216,BR,18432,FG,36864,FU,55296,VA,73728,DU,92160,SA,110592,HZ,129024,PO,147456,SQ,165888,FC,184320,SS,202752,DS,221184".Split(","c)((Array.FindIndex("-,1,+,2,VC,3,MI,4,BC,8,PR,12,DR,16,BL,20,SH,24,TS,28,FZ,32,DZ,36,RA,72,SN,144,SG,288,IC,576,PL,1152,GR,2304,GS,4608,UP,9216,BR,18432,FG,36864,FU,55296,VA,73728,DU,92160,SA,110592,HZ,129024,PO,147456,SQ,165888,FC,184320,SS,202752,DS,221184".Split(","c), Function(item) item = CStr(inputValue).Trim.ToUpper) \ 2) * 2 + 1))
                    End If
                Else
                    ObservedWeather_2 = inputValue
                End If
            Case Parameters.ObservedWeather_3
                If TypeOf inputValue Is String Then
                    If CStr(inputValue).Trim.Length > 2 Then
                        ObservedWeather_3 = System.Enum.Parse(GetType(Weather), CStr(inputValue).Trim.ToUpper)
                    Else
                        ObservedWeather_3 = Val("-,1,+,2,VC,3,MI,4,BC,8,PR,12,DR,16,BL,20,SH,24,TS,28,FZ,32,DZ,36,RA,72,SN,144,SG,288,IC,576,PL,1152,GR,2304,GS,4608,UP,9216,BR,18432,FG,36864,FU,55296,VA,73728,DU,92160,SA,110592,HZ,129024,PO,147456,SQ,165888,FC,184320,SS,202752,DS,221184".Split(","c)((Array.FindIndex("-,1,+,2,VC,3,MI,4,BC,8,PR,12,DR,16,BL,20,SH,24,TS,28,FZ,32,DZ,36,RA,72,SN,144,SG,288,IC,576,PL,1152,GR,2304,GS,4608,UP,9216,BR,18432,FG,36864,FU,55296,VA,73728,DU,92160,SA,110592,HZ,129024,PO,147456,SQ,165888,FC,184320,SS,202752,DS,221184".Split(","c), Function(item) item = CStr(inputValue).Trim.ToUpper) \ 2) * 2 + 1))
                    End If
                Else
                    ObservedWeather_3 = inputValue
                End If

            Case Parameters.CloudAmount_1
                If TypeOf inputValue Is String Then
                    ' A code is stored as the least oktas it stands for (FEW 1, SCT 3, BKN 5, OVC 8),
                    ' since _clouds reads oktas; an unknown code gives NOT_SET.
                    If CStr(inputValue).Trim.Length > 3 Then
                        CloudAmount_1 = System.Enum.Parse(GetType(CloudAmounts), CStr(inputValue).Trim.ToUpper)
                    Else
                        CloudAmount_1 = Choose(2 + Array.FindIndex("FEW,SCT,BKN,OVC".Split(","c), Function(item) item = CStr(inputValue).Trim.ToUpper), -1, 1, 3, 5, 8)
                    End If
                Else
                    ' A non-text value is stored as given, so pass an okta count here, because
                    ' _clouds reads the amount as oktas.
                    CloudAmount_1 = inputValue
                End If
            Case Parameters.CloudHeight_1 : CloudHeight_1 = Val(inputValue)
            ' Slots 2 and 3 and both additional slots use the same conversion as slot 1.
            Case Parameters.CloudAmount_2
                If TypeOf inputValue Is String Then
                    If CStr(inputValue).Trim.Length > 3 Then
                        CloudAmount_2 = System.Enum.Parse(GetType(CloudAmounts), CStr(inputValue).Trim.ToUpper)
                    Else
                        CloudAmount_2 = Choose(2 + Array.FindIndex("FEW,SCT,BKN,OVC".Split(","c), Function(item) item = CStr(inputValue).Trim.ToUpper), -1, 1, 3, 5, 8)
                    End If
                Else
                    CloudAmount_2 = inputValue
                End If
            Case Parameters.CloudHeight_2 : CloudHeight_2 = Val(inputValue)
            Case Parameters.CloudAmount_3
                If TypeOf inputValue Is String Then
                    If CStr(inputValue).Trim.Length > 3 Then
                        CloudAmount_3 = System.Enum.Parse(GetType(CloudAmounts), CStr(inputValue).Trim.ToUpper)
                    Else
                        CloudAmount_3 = Choose(2 + Array.FindIndex("FEW,SCT,BKN,OVC".Split(","c), Function(item) item = CStr(inputValue).Trim.ToUpper), -1, 1, 3, 5, 8)
                    End If
                Else
                    CloudAmount_3 = inputValue
                End If
            Case Parameters.CloudHeight_3 : CloudHeight_3 = Val(inputValue)

            Case Parameters.AdditionalCloudGroup_CB_or_TCU_amount_1
                If TypeOf inputValue Is String Then
                    If CStr(inputValue).Trim.Length > 3 Then
                        AdditionalCloudGroup_CB_or_TCU_amount_1 = System.Enum.Parse(GetType(CloudAmounts), CStr(inputValue).Trim.ToUpper)
                    Else
                        AdditionalCloudGroup_CB_or_TCU_amount_1 = Choose(2 + Array.FindIndex("FEW,SCT,BKN,OVC".Split(","c), Function(item) item = CStr(inputValue).Trim.ToUpper), -1, 1, 3, 5, 8)
                    End If
                Else
                    AdditionalCloudGroup_CB_or_TCU_amount_1 = inputValue
                End If
            ' CB gives 0 + 1 = 1 and TCU gives 2, the CloudTypes numbers.
            Case Parameters.AdditionalCloudGroup_CB_or_TCU_type_1 : If TypeOf inputValue Is String Then AdditionalCloudGroup_CB_or_TCU_type_1 = Array.FindIndex("CB,TCU".Split(","c), Function(item) item = CStr(inputValue).Trim.ToUpper) + 1 Else AdditionalCloudGroup_CB_or_TCU_type_1 = inputValue
            Case Parameters.AdditionalCloudGroup_CB_or_TCU_height_1 : AdditionalCloudGroup_CB_or_TCU_height_1 = Val(inputValue)
            Case Parameters.AdditionalCloudGroup_CB_or_TCU_amount_2
                If TypeOf inputValue Is String Then
                    If CStr(inputValue).Trim.Length > 3 Then
                        AdditionalCloudGroup_CB_or_TCU_amount_2 = System.Enum.Parse(GetType(CloudAmounts), CStr(inputValue).Trim.ToUpper)
                    Else
                        AdditionalCloudGroup_CB_or_TCU_amount_2 = Choose(2 + Array.FindIndex("FEW,SCT,BKN,OVC".Split(","c), Function(item) item = CStr(inputValue).Trim.ToUpper), -1, 1, 3, 5, 8)
                    End If
                Else
                    AdditionalCloudGroup_CB_or_TCU_amount_2 = inputValue
                End If
            Case Parameters.AdditionalCloudGroup_CB_or_TCU_type_2 : If TypeOf inputValue Is String Then AdditionalCloudGroup_CB_or_TCU_type_2 = Array.FindIndex("CB,TCU".Split(","c), Function(item) item = CStr(inputValue).Trim.ToUpper) + 1 Else AdditionalCloudGroup_CB_or_TCU_type_2 = inputValue
            Case Parameters.AdditionalCloudGroup_CB_or_TCU_height_2 : AdditionalCloudGroup_CB_or_TCU_height_2 = Val(inputValue)

            ' Flags go through CBool, which takes Boolean values as well as True, False or numbers
            ' given as text.
            Case Parameters.IsNSC_noSignificantCloud : IsNSC_noSignificantCloud = CBool(inputValue)
            Case Parameters.IsSKC_skyClear : IsSKC_skyClear = CBool(inputValue)
            Case Parameters.IsNCD_noCloudDetected : IsNCD_noCloudDetected = CBool(inputValue)
            Case Parameters.IsSkyObscured : IsSkyObscured = CBool(inputValue)

            ' Stored as Val reads it; passing -2 makes an obscured sky print its layers without a
            ' VV group.
            Case Parameters.VerticalVisibility : VerticalVisibility = Val(inputValue)
            Case Parameters.HighestMinimumSectorAltitude : HighestMinimumSectorAltitude = Val(inputValue)
            Case Parameters.IsCAVOK : IsCAVOK = CBool(inputValue)


            ' Temperatures pass through Val and then the property's one-decimal rounding; Val of
            ' text such as 12.4C gives 12.4.
            Case Parameters.AirTemperature : AirTemperature = Val(inputValue)
            Case Parameters.DewPoint : DewPoint = Val(inputValue)
            ' The value logged here is the one after the property has rounded it.
            Case Parameters.QNH_pressure : QNH_Pressure = Val(inputValue) : WriteLogStandardReports("setparameter QNH_Pressure=" & QNH_Pressure)
            Case Parameters.QNH_pressure_Inch : QNH_Pressure_Inch = Val(inputValue)

            ' Recent-weather slots convert text exactly as the observed-weather slots do.
            Case Parameters.RecentWeather_1
                If TypeOf inputValue Is String Then
                    If CStr(inputValue).Trim.Length > 2 Then
                        RecentWeather_1 = System.Enum.Parse(GetType(Weather), CStr(inputValue).Trim.ToUpper)
                    Else
                        RecentWeather_1 = Val("-,1,+,2,VC,3,MI,4,BC,8,PR,12,DR,16,BL,20,SH,24,TS,28,FZ,32,DZ,36,RA,72,SN,144,SG,288,IC,576,PL,1152,GR,2304,GS,4608,UP,9216,BR,18432,FG,36864,FU,55296,VA,73728,DU,92160,SA,110592,HZ,129024,PO,147456,SQ,165888,FC,184320,SS,202752,DS,221184".Split(","c)((Array.FindIndex("-,1,+,2,VC,3,MI,4,BC,8,PR,12,DR,16,BL,20,SH,24,TS,28,FZ,32,DZ,36,RA,72,SN,144,SG,288,IC,576,PL,1152,GR,2304,GS,4608,UP,9216,BR,18432,FG,36864,FU,55296,VA,73728,DU,92160,SA,110592,HZ,129024,PO,147456,SQ,165888,FC,184320,SS,202752,DS,221184".Split(","c), Function(item) item = CStr(inputValue).Trim.ToUpper) \ 2) * 2 + 1))
                    End If
                Else
                    RecentWeather_1 = inputValue
                End If
            Case Parameters.RecentWeather_2
                If TypeOf inputValue Is String Then
                    If CStr(inputValue).Trim.Length > 2 Then
                        RecentWeather_2 = System.Enum.Parse(GetType(Weather), CStr(inputValue).Trim.ToUpper)
                    Else
                        RecentWeather_2 = Val("-,1,+,2,VC,3,MI,4,BC,8,PR,12,DR,16,BL,20,SH,24,TS,28,FZ,32,DZ,36,RA,72,SN,144,SG,288,IC,576,PL,1152,GR,2304,GS,4608,UP,9216,BR,18432,FG,36864,FU,55296,VA,73728,DU,92160,SA,110592,HZ,129024,PO,147456,SQ,165888,FC,184320,SS,202752,DS,221184".Split(","c)((Array.FindIndex("-,1,+,2,VC,3,MI,4,BC,8,PR,12,DR,16,BL,20,SH,24,TS,28,FZ,32,DZ,36,RA,72,SN,144,SG,288,IC,576,PL,1152,GR,2304,GS,4608,UP,9216,BR,18432,FG,36864,FU,55296,VA,73728,DU,92160,SA,110592,HZ,129024,PO,147456,SQ,165888,FC,184320,SS,202752,DS,221184".Split(","c), Function(item) item = CStr(inputValue).Trim.ToUpper) \ 2) * 2 + 1))
                    End If
                Else
                    RecentWeather_2 = inputValue
                End If
            Case Parameters.RecentWeather_3
                If TypeOf inputValue Is String Then
                    If CStr(inputValue).Trim.Length > 2 Then
                        RecentWeather_3 = System.Enum.Parse(GetType(Weather), CStr(inputValue).Trim.ToUpper)
                    Else
                        RecentWeather_3 = Val("-,1,+,2,VC,3,MI,4,BC,8,PR,12,DR,16,BL,20,SH,24,TS,28,FZ,32,DZ,36,RA,72,SN,144,SG,288,IC,576,PL,1152,GR,2304,GS,4608,UP,9216,BR,18432,FG,36864,FU,55296,VA,73728,DU,92160,SA,110592,HZ,129024,PO,147456,SQ,165888,FC,184320,SS,202752,DS,221184".Split(","c)((Array.FindIndex("-,1,+,2,VC,3,MI,4,BC,8,PR,12,DR,16,BL,20,SH,24,TS,28,FZ,32,DZ,36,RA,72,SN,144,SG,288,IC,576,PL,1152,GR,2304,GS,4608,UP,9216,BR,18432,FG,36864,FU,55296,VA,73728,DU,92160,SA,110592,HZ,129024,PO,147456,SQ,165888,FC,184320,SS,202752,DS,221184".Split(","c), Function(item) item = CStr(inputValue).Trim.ToUpper) \ 2) * 2 + 1))
                    End If
                Else
                    RecentWeather_3 = inputValue
                End If

            ' Wind shear runway numbers and sides are stored like the runway visual range ones,
            ' with the same side lookup.
            Case Parameters.WindShearRunwayNumber_1 : WindShearRunwayNumber_1 = CStr(inputValue).Trim
            Case Parameters.WindShearRunwayParallelCode_1 : If TypeOf inputValue Is String Then WindShearRunwayParallelCode_1 = (Array.FindIndex("C,CENTER,CENTRE,L,LEFT,LFET,R,RIGHT,RIGHT,LL,LLEFT,LFETLEFT,RR,RRIGHT,RIGHTRIGHT".Split(","c), Function(item) item = CStr(inputValue).Trim.ToUpper) + 3) \ 3 - 1 Else WindShearRunwayParallelCode_1 = inputValue

            Case Parameters.WindShearRunwayNumber_2 : WindShearRunwayNumber_2 = CStr(inputValue).Trim
            Case Parameters.WindShearRunwayParallelCode_2 : If TypeOf inputValue Is String Then WindShearRunwayParallelCode_2 = (Array.FindIndex("C,CENTER,CENTRE,L,LEFT,LFET,R,RIGHT,RIGHT,LL,LLEFT,LFETLEFT,RR,RRIGHT,RIGHTRIGHT".Split(","c), Function(item) item = CStr(inputValue).Trim.ToUpper) + 3) \ 3 - 1 Else WindShearRunwayParallelCode_2 = inputValue

            Case Parameters.WindShearRunwayNumber_3 : WindShearRunwayNumber_3 = CStr(inputValue).Trim
            Case Parameters.WindShearRunwayParallelCode_3 : If TypeOf inputValue Is String Then WindShearRunwayParallelCode_3 = (Array.FindIndex("C,CENTER,CENTRE,L,LEFT,LFET,R,RIGHT,RIGHT,LL,LLEFT,LFETLEFT,RR,RRIGHT,RIGHTRIGHT".Split(","c), Function(item) item = CStr(inputValue).Trim.ToUpper) + 3) \ 3 - 1 Else WindShearRunwayParallelCode_3 = inputValue

            Case Parameters.WindShearRunwayNumber_4 : WindShearRunwayNumber_4 = CStr(inputValue).Trim
            Case Parameters.WindShearRunwayParallelCode_4 : If TypeOf inputValue Is String Then WindShearRunwayParallelCode_4 = (Array.FindIndex("C,CENTER,CENTRE,L,LEFT,LFET,R,RIGHT,RIGHT,LL,LLEFT,LFETLEFT,RR,RRIGHT,RIGHTRIGHT".Split(","c), Function(item) item = CStr(inputValue).Trim.ToUpper) + 3) \ 3 - 1 Else WindShearRunwayParallelCode_4 = inputValue
            Case Parameters.IsWSALLRWY_windShearInAllRunways : IsWSALLRWY_windShearInAllRunways = CBool(inputValue)


            ' The sea temperature is rounded to whole degrees here, away from zero, before the
            ' property rounds to one decimal, so 18.5 becomes 19.
            Case Parameters.SeaTemperature : SeaTemperature = MyMath.round(Val(inputValue), 0, MidpointRounding.AwayFromZero)
            ' Text is not upper-cased here, so Enum.Parse needs the member name in its declared
            ' case or the number as text, such as 4 for Moderate.
            Case Parameters.SeaState : If TypeOf inputValue Is String Then SeaState = System.Enum.Parse(GetType(SeaStates), CStr(inputValue).Trim) Else SeaState = inputValue


            Case Parameters.StateOfRunwayNumber_1 : StateOfRunwayNumber_1 = CStr(inputValue).Trim
            Case Parameters.StateOfRunwayParallelCode_1 : If TypeOf inputValue Is String Then StateOfRunwayParallelCode_1 = (Array.FindIndex("C,CENTER,CENTRE,L,LEFT,LFET,R,RIGHT,RIGHT,LL,LLEFT,LFETLEFT,RR,RRIGHT,RIGHTRIGHT".Split(","c), Function(item) item = CStr(inputValue).Trim.ToUpper) + 3) \ 3 - 1 Else StateOfRunwayParallelCode_1 = inputValue
            ' Enum.Parse takes the trimmed text as it is: an exact member name such as DrySnow, or
            ' a number written as text.
            Case Parameters.StateOfRunwayDeposit_1 : If TypeOf inputValue Is String Then StateOfRunwayDeposit_1 = System.Enum.Parse(GetType(RunwayDeposits), CStr(inputValue).Trim) Else StateOfRunwayDeposit_1 = inputValue
            Case Parameters.StateOfRunwayContamination_1 : If TypeOf inputValue Is String Then StateOfRunwayContamination_1 = System.Enum.Parse(GetType(ExtendOfRunwayContamination), CStr(inputValue).Trim) Else StateOfRunwayContamination_1 = inputValue
            ' Depth and friction are plain Single values taken from Val.
            Case Parameters.StateOfRunwayDepthOfDeposit_under100mm_1 : StateOfRunwayDepthOfDeposit_under100mm_1 = Val(inputValue)
            Case Parameters.StateOfRunwayDepthOfDeposit_over100mm_1 : If TypeOf inputValue Is String Then StateOfRunwayDepthOfDeposit_over100mm_1 = System.Enum.Parse(GetType(DepthOfDeposit_over100mm), CStr(inputValue).Trim) Else StateOfRunwayDepthOfDeposit_over100mm_1 = inputValue
            Case Parameters.StateOfRunwayFrictionCoefficient_1 : StateOfRunwayFrictionCoefficient_1 = Val(inputValue)
            Case Parameters.StateOfRunwayBrakingAction_1 : If TypeOf inputValue Is String Then StateOfRunwayBrakingAction_1 = System.Enum.Parse(GetType(RunwayBrakingActions), CStr(inputValue).Trim) Else StateOfRunwayBrakingAction_1 = inputValue
            Case Parameters.StateOfRunway_isSNOCLO_snowClosed_1 : StateOfRunway_isSNOCLO_snowClosed_1 = CBool(inputValue)
            Case Parameters.StateOfRunway_isCLRD_cleared_1 : StateOfRunway_isCLRD_cleared_1 = CBool(inputValue)

            Case Parameters.StateOfRunwayNumber_2 : StateOfRunwayNumber_2 = CStr(inputValue).Trim
            Case Parameters.StateOfRunwayParallelCode_2 : If TypeOf inputValue Is String Then StateOfRunwayParallelCode_2 = (Array.FindIndex("C,CENTER,CENTRE,L,LEFT,LFET,R,RIGHT,RIGHT,LL,LLEFT,LFETLEFT,RR,RRIGHT,RIGHTRIGHT".Split(","c), Function(item) item = CStr(inputValue).Trim.ToUpper) + 3) \ 3 - 1 Else StateOfRunwayParallelCode_2 = inputValue
            Case Parameters.StateOfRunwayDeposit_2 : If TypeOf inputValue Is String Then StateOfRunwayDeposit_2 = System.Enum.Parse(GetType(RunwayDeposits), CStr(inputValue).Trim) Else StateOfRunwayDeposit_2 = inputValue
            Case Parameters.StateOfRunwayContamination_2 : If TypeOf inputValue Is String Then StateOfRunwayContamination_2 = System.Enum.Parse(GetType(ExtendOfRunwayContamination), CStr(inputValue).Trim) Else StateOfRunwayContamination_2 = inputValue
            Case Parameters.StateOfRunwayDepthOfDeposit_under100mm_2 : StateOfRunwayDepthOfDeposit_under100mm_2 = Val(inputValue)
            Case Parameters.StateOfRunwayDepthOfDeposit_over100mm_2 : If TypeOf inputValue Is String Then StateOfRunwayDepthOfDeposit_over100mm_2 = System.Enum.Parse(GetType(DepthOfDeposit_over100mm), CStr(inputValue).Trim) Else StateOfRunwayDepthOfDeposit_over100mm_2 = inputValue
            Case Parameters.StateOfRunwayFrictionCoefficient_2 : StateOfRunwayFrictionCoefficient_2 = Val(inputValue)
            Case Parameters.StateOfRunwayBrakingAction_2 : If TypeOf inputValue Is String Then StateOfRunwayBrakingAction_2 = System.Enum.Parse(GetType(RunwayBrakingActions), CStr(inputValue).Trim) Else StateOfRunwayBrakingAction_2 = inputValue
            Case Parameters.StateOfRunway_isSNOCLO_snowClosed_2 : StateOfRunway_isSNOCLO_snowClosed_2 = CBool(inputValue)
            Case Parameters.StateOfRunway_isCLRD_cleared_2 : StateOfRunway_isCLRD_cleared_2 = CBool(inputValue)

            Case Parameters.StateOfRunwayNumber_3 : StateOfRunwayNumber_3 = CStr(inputValue).Trim
            Case Parameters.StateOfRunwayParallelCode_3 : If TypeOf inputValue Is String Then StateOfRunwayParallelCode_3 = (Array.FindIndex("C,CENTER,CENTRE,L,LEFT,LFET,R,RIGHT,RIGHT,LL,LLEFT,LFETLEFT,RR,RRIGHT,RIGHTRIGHT".Split(","c), Function(item) item = CStr(inputValue).Trim.ToUpper) + 3) \ 3 - 1 Else StateOfRunwayParallelCode_3 = inputValue
            Case Parameters.StateOfRunwayDeposit_3 : If TypeOf inputValue Is String Then StateOfRunwayDeposit_3 = System.Enum.Parse(GetType(RunwayDeposits), CStr(inputValue).Trim) Else StateOfRunwayDeposit_3 = inputValue
            Case Parameters.StateOfRunwayContamination_3 : If TypeOf inputValue Is String Then StateOfRunwayContamination_3 = System.Enum.Parse(GetType(ExtendOfRunwayContamination), CStr(inputValue).Trim) Else StateOfRunwayContamination_3 = inputValue
            Case Parameters.StateOfRunwayDepthOfDeposit_under100mm_3 : StateOfRunwayDepthOfDeposit_under100mm_3 = Val(inputValue)
            Case Parameters.StateOfRunwayDepthOfDeposit_over100mm_3 : If TypeOf inputValue Is String Then StateOfRunwayDepthOfDeposit_over100mm_3 = System.Enum.Parse(GetType(DepthOfDeposit_over100mm), CStr(inputValue).Trim) Else StateOfRunwayDepthOfDeposit_over100mm_3 = inputValue
            Case Parameters.StateOfRunwayFrictionCoefficient_3 : StateOfRunwayFrictionCoefficient_3 = Val(inputValue)
            Case Parameters.StateOfRunwayBrakingAction_3 : If TypeOf inputValue Is String Then StateOfRunwayBrakingAction_3 = System.Enum.Parse(GetType(RunwayBrakingActions), CStr(inputValue).Trim) Else StateOfRunwayBrakingAction_3 = inputValue
            Case Parameters.StateOfRunway_isSNOCLO_snowClosed_3 : StateOfRunway_isSNOCLO_snowClosed_3 = CBool(inputValue)
            Case Parameters.StateOfRunway_isCLRD_cleared_3 : StateOfRunway_isCLRD_cleared_3 = CBool(inputValue)

            Case Parameters.StateOfRunwayNumber_4 : StateOfRunwayNumber_4 = CStr(inputValue).Trim
            Case Parameters.StateOfRunwayParallelCode_4 : If TypeOf inputValue Is String Then StateOfRunwayParallelCode_4 = (Array.FindIndex("C,CENTER,CENTRE,L,LEFT,LFET,R,RIGHT,RIGHT,LL,LLEFT,LFETLEFT,RR,RRIGHT,RIGHTRIGHT".Split(","c), Function(item) item = CStr(inputValue).Trim.ToUpper) + 3) \ 3 - 1 Else StateOfRunwayParallelCode_4 = inputValue
            Case Parameters.StateOfRunwayDeposit_4 : If TypeOf inputValue Is String Then StateOfRunwayDeposit_4 = System.Enum.Parse(GetType(RunwayDeposits), CStr(inputValue).Trim) Else StateOfRunwayDeposit_4 = inputValue
            Case Parameters.StateOfRunwayContamination_4 : If TypeOf inputValue Is String Then StateOfRunwayContamination_4 = System.Enum.Parse(GetType(ExtendOfRunwayContamination), CStr(inputValue).Trim) Else StateOfRunwayContamination_4 = inputValue
            Case Parameters.StateOfRunwayDepthOfDeposit_under100mm_4 : StateOfRunwayDepthOfDeposit_under100mm_4 = Val(inputValue)
            Case Parameters.StateOfRunwayDepthOfDeposit_over100mm_4 : If TypeOf inputValue Is String Then StateOfRunwayDepthOfDeposit_over100mm_4 = System.Enum.Parse(GetType(DepthOfDeposit_over100mm), CStr(inputValue).Trim) Else StateOfRunwayDepthOfDeposit_over100mm_4 = inputValue
            Case Parameters.StateOfRunwayFrictionCoefficient_4 : StateOfRunwayFrictionCoefficient_4 = Val(inputValue)
            Case Parameters.StateOfRunwayBrakingAction_4 : If TypeOf inputValue Is String Then StateOfRunwayBrakingAction_4 = System.Enum.Parse(GetType(RunwayBrakingActions), CStr(inputValue).Trim) Else StateOfRunwayBrakingAction_4 = inputValue
            Case Parameters.StateOfRunway_isSNOCLO_snowClosed_4 : StateOfRunway_isSNOCLO_snowClosed_4 = CBool(inputValue)
            Case Parameters.StateOfRunway_isCLRD_cleared_4 : StateOfRunway_isCLRD_cleared_4 = CBool(inputValue)

            Case Parameters.IsNOSIG_noSignificantChanges : IsNOSIG_noSignificantChanges = CBool(inputValue)

            ' Remark text is stored as given, without trimming.
            Case Parameters.RMK : RMK = CStr(inputValue)

            Case Parameters.ObservedWeather_Text : ObservedWeather_Text = CStr(inputValue)
            Case Parameters.RecentWeather_Text : RecentWeather_Text = CStr(inputValue)
            ' The three public override texts are stored as given, including any leading space the
            ' report needs.
            Case Parameters.RVR_Text : RVR_Text = CStr(inputValue)
            Case Parameters.WindShear_Text : WindShear_Text = CStr(inputValue)
            Case Parameters.RunwayState_Text : RunwayState_Text = CStr(inputValue)
        End Select

    End Sub

End Class
