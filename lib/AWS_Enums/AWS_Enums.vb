''' <summary>
''' Lists communication link kinds and operating modes with fixed numeric values.
''' </summary>
Public Enum Communicationtype
    RS_232 = 0
    Modem = 1
    GSM_Modem = 2
    Radio_Modem = 3
    Large_Display = 4
End Enum

Public Enum OperationMode
    Off = 0
    Sleep = 1
    Normal = 2
End Enum
