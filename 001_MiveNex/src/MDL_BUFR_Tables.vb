Option Compare Text

Partial Module MDL_BUFR_Tables
    ' BUFR Tables
    ''' <summary>
    ''' None of these tables is created here, so each field stays Nothing until a list is assigned
    ''' to it. Reading one before that raises a NullReferenceException.
    ''' </summary>
    Public TBL_Month As List(Of IEnumerable(Of String))
    Public TBL_Version As List(Of IEnumerable(Of String))
    Public TBL_B1 As List(Of IEnumerable(Of String))
    Public TBL_B2 As List(Of IEnumerable(Of String))
    Public TBL_C As List(Of IEnumerable(Of String))
    Public TBL_D1 As List(Of IEnumerable(Of String))
    Public TBL_D2 As List(Of IEnumerable(Of String))
    Public TBL_D3 As List(Of IEnumerable(Of String))
    ' BUFR Sub Tables
    Public TBL_C1 As List(Of IEnumerable(Of String))
    Public TBL_C2 As List(Of IEnumerable(Of String))
    Public TBL_C3 As List(Of IEnumerable(Of String))
    Public TBL_C4 As List(Of IEnumerable(Of String))
    Public TBL_C5 As List(Of IEnumerable(Of String))
    Public TBL_C6 As List(Of IEnumerable(Of String))
    Public TBL_C7 As List(Of IEnumerable(Of String))
    Public TBL_C8 As List(Of IEnumerable(Of String))
    Public TBL_C11 As List(Of IEnumerable(Of String))
    Public TBL_C12 As List(Of IEnumerable(Of String))
    Public TBL_C13 As List(Of IEnumerable(Of String))
    Public TBL_C14 As List(Of IEnumerable(Of String))
    ' BUFR Auxiliary Tables
    Public TBL_Flags1 As List(Of IEnumerable(Of String))
    Public TBL_Flags2 As List(Of IEnumerable(Of String))
End Module
