''' <summary>
''' Control characters of the logger protocols (as Enum LAMB of clsLoggerInterface has them).
''' </summary>
Public Module myDefine
    Public Const vbStx As String = ChrW(2)
    Public Const vbEtx As String = ChrW(3)
    Public Const vbAck As String = ChrW(6)
    Public Const vbEtb As String = ChrW(23)
    Public Const vbEsc As String = ChrW(27)
End Module
