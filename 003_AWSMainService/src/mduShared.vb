''' <summary>
''' Holds module-wide shared state: one database layer reference, initially Nothing, and station
''' details as strings that start empty rather than Nothing.
''' </summary>
Public Module mduShared
    Public DatabaseLayer As clsDataBase
    Public WMOCode As String = ""
    Public StationName As String = ""
    Public StationICAOCode As String = ""
    Public StationLongitude As String = ""
    Public StationLattittude As String = ""
    Public StationHeight As String = ""
    Public StationType As String = ""
End Module
