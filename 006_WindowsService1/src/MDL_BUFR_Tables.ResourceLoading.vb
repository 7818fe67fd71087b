''' <summary>
''' The WMO BUFR tables the encoders read ship with the code as text in BUFR_Tables (WMO master
''' table version 16): TableB.txt (Table B elements: F, X, Y, name, unit, scale, reference, width,
''' CREX unit, scale and width, key), TableD.txt (Table D sequences: X, Y, key, count) and
''' TableD_Elements.txt (key, member as "F XX YYY", name). One row per line, fields split by
''' _splitter; rows are joined into the _table_ strings and the TBL_ lists built on first use.
''' </summary>
Partial Module MDL_BUFR_Tables

    Sub New()
        _splitter = "|"c
        _table_status = "" : _table_month = "" : _table_version = "" : _table_A = "" : _table_B1 = ""
        _table_C = "" : _table_D1 = "" : _table_C1 = "" : _table_C2 = "" : _table_C3 = "" : _table_C4 = ""
        _table_C5 = "" : _table_C6 = "" : _table_C7 = "" : _table_C8 = "" : _table_C11 = "" : _table_C12 = ""
        _table_C13 = "" : _table_C14 = "" : _table_Flags1 = "" : _table_Flags2 = ""
        _table_B2 = _read_table("TableB.txt")
        _table_D2 = _read_table("TableD.txt")
        _table_D3 = _read_table("TableD_Elements.txt")
        Generate_BUFR_Code_Tables()
    End Sub

    Private Function _read_table(ByVal name As String) As String
        Using s As IO.Stream = GetType(MDL_BUFR_Tables).Assembly.GetManifestResourceStream("BUFR_Tables." & name)
            Using r As New IO.StreamReader(s)
                Return String.Join(_splitter, r.ReadToEnd.Split(New String() {vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries))
            End Using
        End Using
    End Function

End Module
