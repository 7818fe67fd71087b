Partial Public Class clsLoggerInterface
    ''' <summary>
    ''' Names of the PROTOCOLID values, as the reply handler in SPort_DataReceived knows them.
    ''' </summary>
    Public Enum ProtocolList As Long
        ShaftSE7000N = 1
        TR_90AA = 11
        G200R = 111
        Temp_Ambient_Thies = 2
        Driesen_Kern_Ecotech_2Gas = 3
        ESA_Pan = 4
        TDL = 5
        GUARD1 = 8
        LSI_LASTEM_L500 = 21
        Leo_G1 = 31
        TROPOS = 32
        Rainwise = 44
        TDL_W = 45
    End Enum
End Class
