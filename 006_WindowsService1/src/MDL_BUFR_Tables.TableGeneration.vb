' Turns a set of delimited strings into row-based tables. Generate_BUFR_Code_Tables splits each
' string field on the shared _splitter character and cuts the flat token sequence into consecutive
' rows of a fixed width, a different width for each table. It then stores each result in the
' matching TBL_ list. All string fields and _splitter must be assigned before the method runs,
' because each table is rebuilt only from whatever those fields hold at call time.
Partial Module MDL_BUFR_Tables

    ''' <summary>
    ''' The single delimiter used for every table string, so no token in any table may contain this
    ''' character. If it is left unassigned, it holds the default Char value.
    ''' </summary>
    Public _splitter As Char

    ''' <summary>
    ''' The raw source text for each table is one flat run of tokens, written row after row with no
    ''' row terminator. The row width is not stored in the text; it is hard-coded for each table in
    ''' Generate_BUFR_Code_Tables, so changing a table's column count means editing both places.
    ''' </summary>
    Public _table_status As String
    Public _table_month As String
    Public _table_version As String
    Public _table_A As String
    Public _table_B1 As String
    Public _table_B2 As String
    Public _table_C As String
    Public _table_D1 As String
    Public _table_D2 As String
    Public _table_D3 As String
    Public _table_C1 As String
    Public _table_C2 As String
    Public _table_C3 As String
    Public _table_C4 As String
    Public _table_C5 As String
    Public _table_C6 As String
    Public _table_C7 As String
    Public _table_C8 As String
    Public _table_C11 As String
    Public _table_C12 As String
    Public _table_C13 As String
    Public _table_C14 As String
    Public _table_Flags1 As String
    Public _table_Flags2 As String


    ''' <summary>
    ''' Each table uses the same pipeline: split into tokens, tag each token with its position
    ''' divided by the row width (integer division), group on that tag, and keep only the token text
    ''' for each group. GroupBy keeps groups in first-seen order and items within a group in source
    ''' order, so rows and columns come out in the order they were written. Each row is an
    ''' IEnumerable(Of String), not an array, so callers read columns with LINQ such as ElementAt.
    ''' Calling Split on a field that is Nothing throws, and any table after it is left unchanged.
    ''' </summary>
    Public Sub Generate_BUFR_Code_Tables()
        ' Width 2 trace: the tokens "a","b","c","d","e" get positions 0 to 4 and tags 0,0,1,1,2.
        ' That gives the rows {"a","b"}, {"c","d"} and {"e"}. A count that is not a multiple of
        ' the width leaves a short last row, and a trailing delimiter adds an empty final token.
        TBL_Status = _table_status.Split(_splitter).
            Select(Function(s, index) New With {.index = index \ 2, .value = s}).
            GroupBy(Function(t) t.index).
            Select(Function(g) g.Select(Function(t) t.value)).ToList
        TBL_Month = _table_month.Split(_splitter).
            Select(Function(s, index) New With {.index = index \ 2, .value = s}).
            GroupBy(Function(t) t.index).
            Select(Function(g) g.Select(Function(t) t.value)).ToList
        TBL_Version = _table_version.Split(_splitter).
            Select(Function(s, index) New With {.index = index \ 2, .value = s}).
            GroupBy(Function(t) t.index).
            Select(Function(g) g.Select(Function(t) t.value)).ToList
        TBL_A = _table_A.Split(_splitter).
            Select(Function(s, index) New With {.index = index \ 3, .value = s}).
            GroupBy(Function(t) t.index).
            Select(Function(g) g.Select(Function(t) t.value)).ToList()
        TBL_B1 = _table_B1.Split(_splitter).
            Select(Function(s, index) New With {.index = index \ 4, .value = s}).
            GroupBy(Function(t) t.index).
            Select(Function(g) g.Select(Function(t) t.value)).ToList
        ' Width 12: tokens 0 to 11 form row 0 and token 12 starts row 1. One missing or extra
        ' delimiter anywhere shifts every later column into the wrong position without raising an
        ' error.
        TBL_B2 = _table_B2.Split(_splitter).
            Select(Function(s, index) New With {.index = index \ 12, .value = s}).
            GroupBy(Function(t) t.index).
            Select(Function(g) g.Select(Function(t) t.value)).ToList
        TBL_C = _table_C.Split(_splitter).
            Select(Function(s, index) New With {.index = index \ 6, .value = s}).
            GroupBy(Function(t) t.index).
            Select(Function(g) g.Select(Function(t) t.value)).ToList
        TBL_D1 = _table_D1.Split(_splitter).
            Select(Function(s, index) New With {.index = index \ 4, .value = s}).
            GroupBy(Function(t) t.index).
            Select(Function(g) g.Select(Function(t) t.value)).ToList
        TBL_D2 = _table_D2.Split(_splitter).
            Select(Function(s, index) New With {.index = index \ 4, .value = s}).
            GroupBy(Function(t) t.index).
            Select(Function(g) g.Select(Function(t) t.value)).ToList
        TBL_D3 = _table_D3.Split(_splitter).
            Select(Function(s, index) New With {.index = index \ 3, .value = s}).
            GroupBy(Function(t) t.index).
            Select(Function(g) g.Select(Function(t) t.value)).ToList
        TBL_C1 = _table_C1.Split(_splitter).
            Select(Function(s, index) New With {.index = index \ 5, .value = s}).
            GroupBy(Function(t) t.index).
            Select(Function(g) g.Select(Function(t) t.value)).ToList
        TBL_C2 = _table_C2.Split(_splitter).
            Select(Function(s, index) New With {.index = index \ 5, .value = s}).
            GroupBy(Function(t) t.index).
            Select(Function(g) g.Select(Function(t) t.value)).ToList
        TBL_C3 = _table_C3.Split(_splitter).
            Select(Function(s, index) New With {.index = index \ 6, .value = s}).
            GroupBy(Function(t) t.index).
            Select(Function(g) g.Select(Function(t) t.value)).ToList
        TBL_C4 = _table_C4.Split(_splitter).
            Select(Function(s, index) New With {.index = index \ 4, .value = s}).
            GroupBy(Function(t) t.index).
            Select(Function(g) g.Select(Function(t) t.value)).ToList
        TBL_C5 = _table_C5.Split(_splitter).
            Select(Function(s, index) New With {.index = index \ 4, .value = s}).
            GroupBy(Function(t) t.index).
            Select(Function(g) g.Select(Function(t) t.value)).ToList
        TBL_C6 = _table_C6.Split(_splitter).
            Select(Function(s, index) New With {.index = index \ 4, .value = s}).
            GroupBy(Function(t) t.index).
            Select(Function(g) g.Select(Function(t) t.value)).ToList
        TBL_C7 = _table_C7.Split(_splitter).
            Select(Function(s, index) New With {.index = index \ 6, .value = s}).
            GroupBy(Function(t) t.index).
            Select(Function(g) g.Select(Function(t) t.value)).ToList
        ' This table has the widest rows, at 19 tokens each, so it is the most exposed to a
        ' miscounted delimiter in the source string.
        TBL_C8 = _table_C8.Split(_splitter).
            Select(Function(s, index) New With {.index = index \ 19, .value = s}).
            GroupBy(Function(t) t.index).
            Select(Function(g) g.Select(Function(t) t.value)).ToList
        TBL_C11 = _table_C11.Split(_splitter).
            Select(Function(s, index) New With {.index = index \ 4, .value = s}).
            GroupBy(Function(t) t.index).
            Select(Function(g) g.Select(Function(t) t.value)).ToList
        TBL_C12 = _table_C12.Split(_splitter).
            Select(Function(s, index) New With {.index = index \ 6, .value = s}).
            GroupBy(Function(t) t.index).
            Select(Function(g) g.Select(Function(t) t.value)).ToList
        TBL_C13 = _table_C13.Split(_splitter).
            Select(Function(s, index) New With {.index = index \ 4, .value = s}).
            GroupBy(Function(t) t.index).
            Select(Function(g) g.Select(Function(t) t.value)).ToList
        TBL_C14 = _table_C14.Split(_splitter).
            Select(Function(s, index) New With {.index = index \ 11, .value = s}).
            GroupBy(Function(t) t.index).
            Select(Function(g) g.Select(Function(t) t.value)).ToList
        TBL_Flags1 = _table_Flags1.Split(_splitter).
            Select(Function(s, index) New With {.index = index \ 7, .value = s}).
            GroupBy(Function(t) t.index).
            Select(Function(g) g.Select(Function(t) t.value)).ToList
        ' This is the last table built. It uses 3 tokens per row, so tags 0,0,0,1,1,1 give two
        ' rows from six tokens.
        TBL_Flags2 = _table_Flags2.Split(_splitter).
            Select(Function(s, index) New With {.index = index \ 3, .value = s}).
            GroupBy(Function(t) t.index).
            Select(Function(g) g.Select(Function(t) t.value)).ToList
    End Sub

End Module
