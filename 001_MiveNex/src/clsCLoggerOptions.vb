''' <summary>
''' Logger protocols by the ProtocolID numbers of the service settings (frmSettingServices): the
''' log reader (clsLoggerInterface.Read_a_log) selects its branch by them. Adam, Tecnosys and
''' T_M_IQ_bin are not among the protocols this version offers, so their numbers match none.
''' </summary>
Public Class clsCLoggerOptions
    Public Enum enLoggerProtType As Long
        OBSVchar = 45
        VisalaV2 = 71
        OceanorChar = 73
        AanderaaChar = 72
        Thies = 2
        Thies3 = 21
        visala = 4
        VisalaV1 = 31
        Mets_4 = 3
        HistChar = 32
        Adam = 8
        Tecnosys = 9
        T_M_IQ_bin = 10
    End Enum
End Class
