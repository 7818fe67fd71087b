' Declares program-wide tables, each a list of rows in which every row is a sequence of strings;
' as module fields, one shared instance of each is visible to all code in the program.
Partial Module MDL_BUFR_Tables

    ''' <summary>
    ''' No field here has an initializer, so each stays Nothing until assigned and must be checked
    ''' before use. Rows are IEnumerable, so the column count isn't fixed and reading a column needs
    ''' ElementAt or conversion.
    ''' </summary>
    Public TBL_Status As List(Of IEnumerable(Of String))
    Public TBL_Month As List(Of IEnumerable(Of String))
    Public TBL_Version As List(Of IEnumerable(Of String))
    Public TBL_A As List(Of IEnumerable(Of String))
    Public TBL_B1 As List(Of IEnumerable(Of String))
    Public TBL_B2 As List(Of IEnumerable(Of String))
    Public TBL_C As List(Of IEnumerable(Of String))
    Public TBL_D1 As List(Of IEnumerable(Of String))
    Public TBL_D2 As List(Of IEnumerable(Of String))
    Public TBL_D3 As List(Of IEnumerable(Of String))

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

    Public TBL_Flags1 As List(Of IEnumerable(Of String))
    Public TBL_Flags2 As List(Of IEnumerable(Of String))

End Module
