' Turns each delimited text table held in the public string fields into a list of rows that the
' rest of the program can read. Generate_BUFR_Code_Tables splits every string on _splitter, then
' puts field i in row i \ n, where n is that table's fixed column count. The results go into the
' matching public list. The method must be called only after _splitter and every string field are
' assigned, because calling Split on a Nothing string throws NullReferenceException. Each call
' rebuilds and replaces all the lists.
Partial Module MDL_BUFR_Tables
  ''' <summary>
  ''' These three lists hold two fields per row. For example, with "," as the splitter, the text
  ''' "1,a,2,b,3" gives the rows {1,a}, {2,b} and {3}. If the field count is not a multiple of the
  ''' width, the last row is shorter rather than raising an error. GroupBy keeps the rows in the
  ''' order their keys first appear, so the rows follow the source text. An empty string splits into
  ''' one empty field, which gives a single row containing "".
  ''' </summary>
  Public TBL_Status, TBL_Month, TBL_Version As _
    List(Of IEnumerable(Of String))
  ''' <summary>
  ''' The column counts that Generate_BUFR_Code_Tables uses for these lists are: A and C14 take 3,
  ''' and D3 also takes 3. B1, D1, D2, C4, C7, C11, C12 and C13 take 4. C1, C2, Flags1 and Flags2
  ''' take 5. C, C3, C5, C6 and C8 take 6. B2 takes 12. Each source string must therefore hold a
  ''' whole number of rows at that width to keep every row's fields aligned. A missing or extra
  ''' separator shifts every later field into the wrong column, and no error is raised. The outer
  ''' list is built eagerly by ToList, but each row is a deferred Select over its grouping.
  ''' </summary>
  Public TBL_A, TBL_B1, TBL_B2, TBL_C, TBL_D1, TBL_D2, TBL_D3, _
     TBL_C1, TBL_C2, TBL_C3, TBL_C4, TBL_C5, TBL_C6, TBL_C7, TBL_C8, _
     TBL_C11, TBL_C12, TBL_C13, TBL_C14, TBL_Flags1, TBL_Flags2 As _
    List(Of IEnumerable(Of String))
  'نویسه تقسیم‌کننده
  Public _splitter As Char
  ''Status
  Public _table_status As String
  ''Month
  Public _table_month As String
  ''Version
  Public _table_version As String
  ''TBL_A
  Public _table_A As String
  ''TBL_B1
  Public _table_B1 As String
  ''TBL_B2
  Public _table_B2 As String
  ''TBL_C
  Public _table_C As String
  ''TBL_D1
  Public _table_D1 As String
  ''TBL_D2
  Public _table_D2 As String
  ''TBL_D3
  Public _table_D3 As String
  ''TBL_C1
  Public _table_C1 As String
  ''TBL_C2
  Public _table_C2 As String
  ''TBL_C3
  Public _table_C3 As String
  ''TBL_C4
  Public _table_C4 As String
  ''TBL_C5
  Public _table_C5 As String
  'TBL_C6
  Public _table_C6 As String
  'TBL_C7
  Public _table_C7 As String
  'TBL_C8
  Public _table_C8 As String
  'TBL_C11
  Public _table_C11 As String
  'TBL_C12
  Public _table_C12 As String
  'TBL_C13
  Public _table_C13 As String
  ''TBL_C14
  Public _table_C14 As String
  'Flags1
  Public _table_Flags1 As String
  'Flags2
  Public _table_Flags2 As String
  ''' <summary>
  ''' تولید جدول‌های کد ساختار سامانه بازگشتی دیتای هواشناسی
  ''' </summary>
  Public Sub Generate_BUFR_Code_Tables()
    'Status
    TBL_Status = _table_status.Split(_splitter) _
      .Select(Function(a, index) New With {.index = index \ 2, .value = a}) _
      .GroupBy(Function(a) a.index) _
      .Select(Function(a) a.Select(Function(b) b.value)) _
      .ToList()
    'Month
    TBL_Month = _table_month.Split(_splitter) _
      .Select(Function(a, index) New With {.index = index \ 2, .value = a}) _
      .GroupBy(Function(a) a.index) _
      .Select(Function(a) a.Select(Function(b) b.value)) _
      .ToList()
    'Version
    TBL_Version = _table_version.Split(_splitter) _
      .Select(Function(a, index) New With {.index = index \ 2, .value = a}) _
      .GroupBy(Function(a) a.index) _
      .Select(Function(a) a.Select(Function(b) b.value)) _
      .ToList()
    'TBL_A
    TBL_A = _table_A.Split(_splitter) _
      .Select(Function(a, index) New With {.index = index \ 3, .value = a}) _
      .GroupBy(Function(a) a.index) _
      .Select(Function(a) a.Select(Function(b) b.value)) _
      .ToList()
    'TBL_B1
    TBL_B1 = _table_B1.Split(_splitter) _
      .Select(Function(a, index) New With {.index = index \ 4, .value = a}) _
      .GroupBy(Function(a) a.index) _
      .Select(Function(a) a.Select(Function(b) b.value)) _
      .ToList()
    'TBL_B2
    TBL_B2 = _table_B2.Split(_splitter) _
      .Select(Function(a, index) New With {.index = index \ 12, .value = a}) _
      .GroupBy(Function(a) a.index) _
      .Select(Function(a) a.Select(Function(b) b.value)) _
      .ToList()
    'TBL_C
    TBL_C = _table_C.Split(_splitter) _
      .Select(Function(a, index) New With {.index = index \ 6, .value = a}) _
      .GroupBy(Function(a) a.index) _
      .Select(Function(a) a.Select(Function(b) b.value)) _
      .ToList()
    'TBL_D1
    TBL_D1 = _table_D1.Split(_splitter) _
      .Select(Function(a, index) New With {.index = index \ 4, .value = a}) _
      .GroupBy(Function(a) a.index) _
      .Select(Function(a) a.Select(Function(b) b.value)) _
      .ToList()
    'TBL_D2
    TBL_D2 = _table_D2.Split(_splitter) _
      .Select(Function(a, index) New With {.index = index \ 4, .value = a}) _
      .GroupBy(Function(a) a.index) _
      .Select(Function(a) a.Select(Function(b) b.value)) _
      .ToList()
    'TBL_D3
    TBL_D3 = _table_D3.Split(_splitter) _
      .Select(Function(a, index) New With {.index = index \ 3, .value = a}) _
      .GroupBy(Function(a) a.index) _
      .Select(Function(a) a.Select(Function(b) b.value)) _
      .ToList()
    'TBL_C1
    TBL_C1 = _table_C1.Split(_splitter) _
      .Select(Function(a, index) New With {.index = index \ 5, .value = a}) _
      .GroupBy(Function(a) a.index) _
      .Select(Function(a) a.Select(Function(b) b.value)) _
      .ToList()
    'TBL_C2
    TBL_C2 = _table_C2.Split(_splitter) _
      .Select(Function(a, index) New With {.index = index \ 5, .value = a}) _
      .GroupBy(Function(a) a.index) _
      .Select(Function(a) a.Select(Function(b) b.value)) _
      .ToList()
    'TBL_C3
    TBL_C3 = _table_C3.Split(_splitter) _
      .Select(Function(a, index) New With {.index = index \ 6, .value = a}) _
      .GroupBy(Function(a) a.index) _
      .Select(Function(a) a.Select(Function(b) b.value)) _
      .ToList()
    'TBL_C4
    TBL_C4 = _table_C4.Split(_splitter) _
      .Select(Function(a, index) New With {.index = index \ 4, .value = a}) _
      .GroupBy(Function(a) a.index) _
      .Select(Function(a) a.Select(Function(b) b.value)) _
      .ToList()
    'TBL_C5
    TBL_C5 = _table_C5.Split(_splitter) _
      .Select(Function(a, index) New With {.index = index \ 6, .value = a}) _
      .GroupBy(Function(a) a.index) _
      .Select(Function(a) a.Select(Function(b) b.value)) _
      .ToList()
    'TBL_C6
    TBL_C6 = _table_C6.Split(_splitter) _
      .Select(Function(a, index) New With {.index = index \ 6, .value = a}) _
      .GroupBy(Function(a) a.index) _
      .Select(Function(a) a.Select(Function(b) b.value)) _
      .ToList()
    'TBL_C7
    TBL_C7 = _table_C7.Split(_splitter) _
      .Select(Function(a, index) New With {.index = index \ 4, .value = a}) _
      .GroupBy(Function(a) a.index) _
      .Select(Function(a) a.Select(Function(b) b.value)) _
      .ToList()
    'TBL_C8
    TBL_C8 = _table_C8.Split(_splitter) _
      .Select(Function(a, index) New With {.index = index \ 6, .value = a}) _
      .GroupBy(Function(a) a.index) _
      .Select(Function(a) a.Select(Function(b) b.value)) _
      .ToList()
    'TBL_C11
    TBL_C11 = _table_C11.Split(_splitter) _
      .Select(Function(a, index) New With {.index = index \ 4, .value = a}) _
      .GroupBy(Function(a) a.index) _
      .Select(Function(a) a.Select(Function(b) b.value)) _
      .ToList()
    'TBL_C12
    TBL_C12 = _table_C12.Split(_splitter) _
      .Select(Function(a, index) New With {.index = index \ 4, .value = a}) _
      .GroupBy(Function(a) a.index) _
      .Select(Function(a) a.Select(Function(b) b.value)) _
      .ToList()
    'TBL_C13
    TBL_C13 = _table_C13.Split(_splitter) _
      .Select(Function(a, index) New With {.index = index \ 4, .value = a}) _
      .GroupBy(Function(a) a.index) _
      .Select(Function(a) a.Select(Function(b) b.value)) _
      .ToList()
    'TBL_C14
    TBL_C14 = _table_C14.Split(_splitter) _
      .Select(Function(a, index) New With {.index = index \ 3, .value = a}) _
      .GroupBy(Function(a) a.index) _
      .Select(Function(a) a.Select(Function(b) b.value)) _
      .ToList()
    'TBL_Flags1
    TBL_Flags1 = _table_Flags1.Split(_splitter) _
      .Select(Function(a, index) New With {.index = index \ 5, .value = a}) _
      .GroupBy(Function(a) a.index) _
      .Select(Function(a) a.Select(Function(b) b.value)) _
      .ToList()
    'TBL_Flags2
    TBL_Flags2 = _table_Flags2.Split(_splitter) _
      .Select(Function(a, index) New With {.index = index \ 5, .value = a}) _
      .GroupBy(Function(a) a.index) _
      .Select(Function(a) a.Select(Function(b) b.value)) _
      .ToList()
  End Sub
End Module
