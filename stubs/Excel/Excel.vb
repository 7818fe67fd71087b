' Stand-in for Microsoft Excel (a host program, driven through the Microsoft.Office.Interop.Excel types):
' the types and members the report forms call. It keeps the cells (values and SUM/AVERAGE/MAX/MIN/COUNT
' formulas), sheets and chart series written; Workbook.SaveAs writes them as text to the file named;
' Application.Visible = True stands for showing them: each open workbook is saved into the folder named by
' the environment variable EXCEL_STUB_DIR, where it is set, and saved again there a moment after anything
' is written while an Excel is shown. Printing and print preview are logged no-ops; Workbook.Close drops a
' workbook unsaved, Quit drops the Excel.

''' <summary>Excel itself; CreateObject("Excel.Application") and New both make one.</summary>
<System.Runtime.InteropServices.ProgId("Excel.Application")>
Public Class Application
    Private Shared ReadOnly m_Instances As New List(Of Application)
    Private Shared m_Keep As Threading.Timer
    Private m_Visible As Boolean

    Public Sub New()
        Workbooks = New Workbooks(Me)
        SyncLock m_Instances
            m_Instances.Add(Me)
        End SyncLock
    End Sub

    ''' <summary>Every Excel started in this process, oldest first: what a user would see on screen.</summary>
    Public Shared ReadOnly Property Instances As List(Of Application)
        Get
            SyncLock m_Instances
                Return New List(Of Application)(m_Instances)
            End SyncLock
        End Get
    End Property

    Public ReadOnly Property Workbooks As Workbooks

    ''' <summary>Whether Excel asks before it discards or overwrites: the stand-in never asks.</summary>
    Public Property DisplayAlerts As Boolean = True

    Public Property Visible As Boolean
        Get
            Return m_Visible
        End Get
        Set(ByVal value As Boolean)
            m_Visible = value
            If Not value Then Return
            Log("shown, " & Workbooks.Count & " workbook(s)")
            Keep()
        End Set
    End Property

    Private Sub Keep()
        Dim dir As String = Environment.GetEnvironmentVariable("EXCEL_STUB_DIR")
        If String.IsNullOrEmpty(dir) Then Return
        Directory.CreateDirectory(dir)
        For Each wb As Workbook In Workbooks.List
            wb.SaveAs(Path.Combine(dir, wb.Name & ".txt"))
        Next
    End Sub

    ''' <summary>
    ''' A workbook, sheet, cell or series written: while an Excel is shown, what it shows is saved again
    ''' once nothing has been written for a moment (a program fills a workbook after showing Excel).
    ''' </summary>
    Friend Shared Sub Changed()
        SyncLock m_Instances
            If Not m_Instances.Any(Function(a) a.m_Visible) Then Return
            If m_Keep Is Nothing Then m_Keep = New Threading.Timer(AddressOf KeepShown)
            m_Keep.Change(300, Threading.Timeout.Infinite)
        End SyncLock
    End Sub

    Private Shared Sub KeepShown(ByVal state As Object)
        Try
            For Each app As Application In Instances
                If app.m_Visible Then app.Keep()
            Next
        Catch ex As InvalidOperationException
            ' written to while saving: saved again after the next pause
            Changed()
        Catch ex As Exception
            Log("not saved: " & ex.Message)
        End Try
    End Sub

    Public Sub Quit()
        Log("quit")
        SyncLock m_Instances
            m_Instances.Remove(Me)
        End SyncLock
    End Sub

    Friend Shared Sub Log(ByVal text As String)
        Console.WriteLine("Excel: " & text)
    End Sub
End Class

Public Class Workbooks
    Private ReadOnly m_App As Application
    Friend ReadOnly List As New List(Of Workbook)

    Friend Sub New(ByVal App As Application)
        m_App = App
    End Sub

    ''' <summary>A new workbook: one worksheet from the xlWBATWorksheet template, else Excel's three.</summary>
    Public Function Add(Optional ByVal Template As Object = Nothing) As Workbook
        ' Named from the current count, so closing Book2 of three and adding gives a second Book3;
        ' Excel numbers books by a running counter.
        Dim wb As New Workbook("Book" & (List.Count + 1))
        wb.Books = Me
        ' Any other template, xlWBATChart too, gives three worksheets here, and a template file
        ' name makes CInt throw; Excel makes a chart workbook or opens the file.
        Dim n As Integer = If(Template IsNot Nothing AndAlso Not TypeOf Template Is Global.System.Reflection.Missing AndAlso CInt(Template) = XlWBATemplate.xlWBATWorksheet, 1, 3)
        For i As Integer = 1 To n
            wb.Worksheets.Add()
        Next
        List.Add(wb)
        Application.Changed()
        Return wb
    End Function

    Default Public ReadOnly Property Item(ByVal Index As Object) As Workbook
        Get
            Return List(CInt(Index) - 1)
        End Get
    End Property

    Public ReadOnly Property Count As Integer
        Get
            Return List.Count
        End Get
    End Property
End Class

Public Class _Workbook
    Public Property Name As String
    Public ReadOnly Property Worksheets As Sheets
    Public ReadOnly Property Charts As Sheets
    Friend Books As Workbooks

    Friend Sub New(ByVal Name As String)
        Me.Name = Name
        Worksheets = New Sheets(False)
        Charts = New Sheets(True)
    End Sub

    ''' <summary>Closes the workbook unsaved (the forms close theirs with SaveChanges False).</summary>
    Public Sub Close(Optional ByVal SaveChanges As Object = Nothing)
        ' SaveChanges is ignored, so True saves nothing here, unlike Excel.
        If Books IsNot Nothing Then Books.List.Remove(TryCast(Me, Workbook))
        Application.Log("closed " & Name)
    End Sub

    ''' <summary>Writes every worksheet (tab-separated values, formulas as computed) and chart series.</summary>
    Public Sub SaveAs(Optional ByVal Filename As Object = Nothing, Optional ByVal FileFormat As Object = Nothing, Optional ByVal Password As Object = Nothing,
                      Optional ByVal WriteResPassword As Object = Nothing, Optional ByVal ReadOnlyRecommended As Object = Nothing,
                      Optional ByVal CreateBackup As Object = Nothing, Optional ByVal AccessMode As Object = Nothing,
                      Optional ByVal ConflictResolution As Object = Nothing, Optional ByVal AddToMru As Object = Nothing,
                      Optional ByVal TextCodepage As Object = Nothing, Optional ByVal TextVisualLayout As Object = Nothing,
                      Optional ByVal Local As Object = Nothing)
        Dim sb As New StringBuilder
        For Each ws As Worksheet In Worksheets.List
            sb.AppendLine("[" & ws.Name & "]")
            sb.Append(ws.ToText())
        Next
        For Each ch As Chart In Charts.List
            sb.AppendLine("[" & ch.Name & "] " & ch.ChartType.ToString())
            For Each s As Series In ch.Series.List
                ' CStr throws when Values or XValues holds an array, which Excel accepts for a
                ' series.
                sb.AppendLine(s.Name & vbTab & CStr(s.Values) & vbTab & CStr(s.XValues))
            Next
        Next
        ' Other options are ignored and Name stays as it was; Excel writes the chosen format and
        ' renames the workbook after the file.
        File.WriteAllText(CStr(Filename), sb.ToString(), Encoding.UTF8)
        Application.Log("saved " & Name & " as " & CStr(Filename))
    End Sub
End Class

Public Class Workbook
    Inherits _Workbook

    Friend Sub New(ByVal Name As String)
        MyBase.New(Name)
    End Sub
End Class

''' <summary>A workbook's worksheets, or its charts.</summary>
Public Class Sheets
    Private ReadOnly m_Charts As Boolean
    Friend ReadOnly List As New List(Of Object)

    Friend Sub New(ByVal Charts As Boolean)
        m_Charts = Charts
    End Sub

    Public Function Add(Optional ByVal Before As Object = Nothing, Optional ByVal After As Object = Nothing,
                        Optional ByVal Count As Object = Nothing, Optional ByVal Type As Object = Nothing) As Object
        Dim sheet As Object
        ' Before, After, Count and Type are ignored: one sheet goes at the end, where Excel puts a
        ' new worksheet before the active one.
        If m_Charts Then sheet = New Chart("Chart" & (List.Count + 1)) Else sheet = New Worksheet("Sheet" & (List.Count + 1))
        List.Add(sheet)
        Application.Changed()
        Return sheet
    End Function

    Default Public ReadOnly Property Item(ByVal Index As Object) As Object
        Get
            If TypeOf Index Is String Then
                Return List.First(Function(s) String.Equals(CallByName(s, "Name", CallType.Get), CStr(Index), StringComparison.OrdinalIgnoreCase))
            End If
            Return List(CInt(Index) - 1)
        End Get
    End Property

    Public ReadOnly Property Count As Integer
        Get
            Return List.Count
        End Get
    End Property
End Class

Public Class _Worksheet
    Public Property Name As String
    Friend ReadOnly Cells_ As New Dictionary(Of Long, CellData)

    Friend Sub New(ByVal Name As String)
        Me.Name = Name
    End Sub

    ''' <summary>Range("A1"), Range("A1:B2"), Range("A1", "B2"), Range(Cells(1,1), Cells(2,2)).</summary>
    Public ReadOnly Property Range(ByVal Cell1 As Object, Optional ByVal Cell2 As Object = Nothing) As Range
        Get
            Dim a As Range = ToRange(Cell1)
            If Cell2 Is Nothing OrElse TypeOf Cell2 Is Global.System.Reflection.Missing Then Return a
            Dim b As Range = ToRange(Cell2)
            Return New Range(Me, Math.Min(a.Row1, b.Row1), Math.Min(a.Col1, b.Col1), Math.Max(a.Row2, b.Row2), Math.Max(a.Col2, b.Col2))
        End Get
    End Property

    Default Public ReadOnly Property Item(ByVal Cell1 As Object, Optional ByVal Cell2 As Object = Nothing) As Range
        Get
            Return Range(Cell1, Cell2)
        End Get
    End Property

    ''' <summary>All cells of the sheet; Cells(row, column) is one of them.</summary>
    Public ReadOnly Property Cells As Range
        Get
            Return New Range(Me, 1, 1, 1048576, 16384)
        End Get
    End Property

    Public Sub Activate()
        Application.Log("activate " & Name)
    End Sub

    Public Function PrintPreview(Optional ByVal EnableChanges As Object = Nothing) As Object
        Application.Log("print preview of " & Name)
        Return Nothing
    End Function

    Public Function PrintOut(Optional ByVal From As Object = Nothing, Optional ByVal [To] As Object = Nothing, Optional ByVal Copies As Object = Nothing,
                             Optional ByVal Preview As Object = Nothing, Optional ByVal ActivePrinter As Object = Nothing,
                             Optional ByVal PrintToFile As Object = Nothing, Optional ByVal Collate As Object = Nothing,
                             Optional ByVal PrToFileName As Object = Nothing, Optional ByVal IgnorePrintAreas As Object = Nothing) As Object
        Application.Log("print " & Name & ", copies " & If(Copies Is Nothing, "1", CStr(Copies)))
        Return Nothing
    End Function

    Private Function ToRange(ByVal Cell As Object) As Range
        If TypeOf Cell Is Range Then Return CType(Cell, Range)
        Dim parts() As String = CStr(Cell).Replace("$", "").Split(":"c)
        Dim r1, c1, r2, c2 As Integer
        ParseAddress(parts(0), r1, c1)
        If parts.Length > 1 Then ParseAddress(parts(1), r2, c2) Else r2 = r1 : c2 = c1
        Return New Range(Me, r1, c1, r2, c2)
    End Function

    Friend Shared Sub ParseAddress(ByVal Address As String, ByRef Row As Integer, ByRef Col As Integer)
        Address = Address.Trim().ToUpperInvariant()
        Dim i As Integer = 0
        Col = 0
        Do While i < Address.Length AndAlso Char.IsLetter(Address(i))
            Col = Col * 26 + (AscW(Address(i)) - AscW("A"c) + 1)
            i += 1
        Loop
        ' Whole-column or whole-row addresses such as "A:A" or "1:1", and defined names, throw
        ' here; Excel accepts them.
        If i = 0 OrElse i = Address.Length Then Throw New ArgumentException("Not a cell address: " & Address)
        Row = Integer.Parse(Address.Substring(i), CultureInfo.InvariantCulture)
    End Sub

    Friend Function GetCell(ByVal Row As Integer, ByVal Col As Integer, ByVal Create As Boolean) As CellData
        Dim key As Long = CLng(Row) * 100000 + Col
        Dim c As CellData = Nothing
        If Not Cells_.TryGetValue(key, c) AndAlso Create Then
            c = New CellData
            Cells_(key) = c
        End If
        Return c
    End Function

    ''' <summary>The value a cell shows: its value, or its formula's result.</summary>
    Friend Function CellValue(ByVal Row As Integer, ByVal Col As Integer) As Object
        Dim c As CellData = GetCell(Row, Col, False)
        If c Is Nothing Then Return Nothing
        If c.Formula Is Nothing Then Return c.Value
        Return Evaluate(c.Formula)
    End Function

    ''' <summary>=FUNC(range, ...) for SUM, AVERAGE, MAX, MIN and COUNT; numbers only, as Excel counts them.</summary>
    Private Function Evaluate(ByVal Formula As String) As Object
        Dim m = Global.System.Text.RegularExpressions.Regex.Match(Formula, "^=\s*([A-Za-z]+)\((.*)\)\s*$")
        ' Any other form, such as "=A1+B1", shows its own text here instead of Excel's computed
        ' result.
        If Not m.Success Then Return Formula
        Dim nums As New List(Of Double)
        ' Each argument must be an address: a number, as in SUM(A1:A3,5), or a nested function
        ' throws here, though Excel accepts both.
        For Each arg As String In m.Groups(2).Value.Split(","c)
            Dim r As Range = ToRange(arg)
            For Each k In Cells_.Keys.ToList()
                Dim row As Integer = CInt(k \ 100000), col As Integer = CInt(k Mod 100000)
                If row >= r.Row1 AndAlso row <= r.Row2 AndAlso col >= r.Col1 AndAlso col <= r.Col2 Then
                    Dim v As Object = CellValue(row, col)
                    ' Error results are plain Integers here, so SUM counts a #DIV/0! cell as a
                    ' number, where Excel returns the error.
                    If v IsNot Nothing AndAlso Not TypeOf v Is String AndAlso Not TypeOf v Is DBNull AndAlso Not TypeOf v Is Boolean AndAlso IsNumeric(v) Then nums.Add(CDbl(v))
                End If
            Next
        Next
        Select Case m.Groups(1).Value.ToUpperInvariant()
            Case "SUM" : Return nums.Sum()
            Case "COUNT" : Return CDbl(nums.Count)
            Case "AVERAGE" : If nums.Count = 0 Then Return DivZeroError Else Return nums.Average()
            Case "MAX" : Return If(nums.Count = 0, 0.0, nums.Max())
            Case "MIN" : Return If(nums.Count = 0, 0.0, nums.Min())
        End Select
        Return NameError
    End Function

    ' the values Excel hands out for #DIV/0! and #NAME?
    Private Const DivZeroError As Integer = -2146826281
    Private Const NameError As Integer = -2146826259

    Friend Function ToText() As String
        Dim sb As New StringBuilder
        If Cells_.Count = 0 Then Return ""
        Dim maxRow As Integer = CInt(Cells_.Keys.Max() \ 100000)
        Dim maxCol As Integer = CInt(Cells_.Keys.Max(Function(k) k Mod 100000))
        For r As Integer = 1 To maxRow
            Dim line As New List(Of String)
            For c As Integer = 1 To maxCol
                Dim v As Object = CellValue(r, c)
                line.Add(If(v Is Nothing OrElse TypeOf v Is DBNull, "", Convert.ToString(v, CultureInfo.InvariantCulture)))
            Next
            sb.AppendLine(String.Join(vbTab, line).TrimEnd(CChar(vbTab)))
        Next
        Return sb.ToString()
    End Function
End Class

Public Class Worksheet
    Inherits _Worksheet

    Friend Sub New(ByVal Name As String)
        MyBase.New(Name)
    End Sub
End Class

Friend Class CellData
    Public Value As Object
    Public Formula As String
End Class

''' <summary>A block of cells on one worksheet (1-based rows and columns).</summary>
Public Class Range
    Private ReadOnly m_Sheet As _Worksheet
    Friend ReadOnly Row1, Col1, Row2, Col2 As Integer

    Friend Sub New(ByVal Sheet As _Worksheet, ByVal Row1 As Integer, ByVal Col1 As Integer, ByVal Row2 As Integer, ByVal Col2 As Integer)
        m_Sheet = Sheet
        Me.Row1 = Row1 : Me.Col1 = Col1 : Me.Row2 = Row2 : Me.Col2 = Col2
        ' Each Range gets fresh Font, Interior and Borders, so formatting set through one Range
        ' object is lost to the next; Excel keeps it on the cells.
        Font = New Font
        Interior = New Interior
        Borders = New Borders
    End Sub

    ''' <summary>Cells(row, column), counted from this range's top-left cell; setting it sets that cell's value.</summary>
    Default Public Property _Default(ByVal RowIndex As Object, Optional ByVal ColumnIndex As Object = Nothing) As Object
        Get
            Return Cell(RowIndex, ColumnIndex)
        End Get
        Set(ByVal value As Object)
            Cell(RowIndex, ColumnIndex).Value = value
        End Set
    End Property

    Private Function Cell(ByVal RowIndex As Object, ByVal ColumnIndex As Object) As Range
        Dim r As Integer = Row1 + CInt(RowIndex) - 1
        ' With one index this moves down the first column, so Range("A1:C3")(2) is A2; Excel
        ' counts across rows first, giving B1.
        Dim c As Integer = Col1 + If(ColumnIndex Is Nothing OrElse TypeOf ColumnIndex Is Global.System.Reflection.Missing, 0, CInt(ColumnIndex) - 1)
        Return New Range(m_Sheet, r, c, r, c)
    End Function

    Public ReadOnly Property Cells As Range
        Get
            Return Me
        End Get
    End Property

    ''' <summary>One cell: its value (a formula's result). Several: a 1-based 2-D array. Setting fills every cell.</summary>
    Public Property Value(Optional ByVal RangeValueDataType As Object = Nothing) As Object
        Get
            If Row1 = Row2 AndAlso Col1 = Col2 Then Return m_Sheet.CellValue(Row1, Col1)
            Dim a As Object(,) = CType(Array.CreateInstance(GetType(Object), New Integer() {Row2 - Row1 + 1, Col2 - Col1 + 1}, New Integer() {1, 1}), Object(,))
            For r As Integer = Row1 To Row2
                For c As Integer = Col1 To Col2
                    a(r - Row1 + 1, c - Col1 + 1) = m_Sheet.CellValue(r, c)
                Next
            Next
            Return a
        End Get
        Set(ByVal value As Object)
            If TypeOf value Is Range Then value = CType(value, Range).Value
            ' A text starting with "=" stays text here; Excel enters it as a formula when assigned
            ' to Value.
            If TypeOf value Is String Then
                Dim d As Double
                If Double.TryParse(CStr(value), NumberStyles.Float, CultureInfo.InvariantCulture, d) Then value = d
            End If
            ' An array is stored whole in every cell; Excel spreads a 2-D array over the range.
            For r As Integer = Row1 To Row2
                For c As Integer = Col1 To Col2
                    Dim cd As CellData = m_Sheet.GetCell(r, c, True)
                    cd.Value = value
                    cd.Formula = Nothing
                Next
            Next
            Application.Changed()
        End Set
    End Property

    Public Property Value2 As Object
        Get
            Return Value()
        End Get
        Set(ByVal v As Object)
            Value() = v
        End Set
    End Property

    ''' <summary>A text starting with "=" is kept as the cells' formula; anything else is a value.</summary>
    Public Property Formula As Object
        Get
            Dim c As CellData = m_Sheet.GetCell(Row1, Col1, False)
            If c Is Nothing Then Return ""
            ' Only the top-left cell is read and a number comes back as a Double; Excel gives the
            ' contents as text.
            Return If(c.Formula, c.Value)
        End Get
        Set(ByVal v As Object)
            If Not (TypeOf v Is String AndAlso CStr(v).StartsWith("=")) Then
                Value() = v
                Return
            End If
            For r As Integer = Row1 To Row2
                For c As Integer = Col1 To Col2
                    Dim cd As CellData = m_Sheet.GetCell(r, c, True)
                    cd.Formula = CStr(v)
                    cd.Value = Nothing
                Next
            Next
            Application.Changed()
        End Set
    End Property

    Public Property ColumnWidth As Object
    Public Property RowHeight As Object
    Public Property MergeCells As Object
    Public Property HorizontalAlignment As Object
    Public Property VerticalAlignment As Object
    Public ReadOnly Property Font As Font
    Public ReadOnly Property Interior As Interior
    Public ReadOnly Property Borders As Borders

    Public Function BorderAround(Optional ByVal LineStyle As Object = Nothing, Optional ByVal Weight As Object = Nothing,
                                 Optional ByVal ColorIndex As Object = Nothing, Optional ByVal Color As Object = Nothing) As Object
        Return True
    End Function
End Class

Public Class Font
    Public Property Bold As Object
    Public Property Italic As Object
    Public Property Size As Object
    Public Property Name As Object
    Public Property ColorIndex As Object
End Class

Public Class Interior
    Public Property ColorIndex As Object
    Public Property Color As Object
End Class

Public Class Borders
    Public Property LineStyle As Object
    Public Property Weight As Object
    Public Property ColorIndex As Object
End Class

Public Class _Chart
    Public Property Name As String
    Public Property ChartType As XlChartType
    Friend ReadOnly Series As New SeriesCollection

    Friend Sub New(ByVal Name As String)
        Me.Name = Name
    End Sub

    ''' <summary>SeriesCollection() is the collection, SeriesCollection(i) its i-th series.</summary>
    Public Function SeriesCollection(Optional ByVal Index As Object = Nothing) As Object
        If Index Is Nothing OrElse TypeOf Index Is Global.System.Reflection.Missing Then Return Series
        Return Series.Item(Index)
    End Function

    Public Sub Activate()
        Application.Log("activate " & Name)
    End Sub
End Class

Public Class Chart
    Inherits _Chart

    Friend Sub New(ByVal Name As String)
        MyBase.New(Name)
    End Sub
End Class

Public Class SeriesCollection
    Friend ReadOnly List As New List(Of Series)

    Public Function NewSeries() As Series
        Dim s As New Series With {.Name = "Series" & (List.Count + 1)}
        List.Add(s)
        Application.Changed()
        Return s
    End Function

    Default Public ReadOnly Property Item(ByVal Index As Object) As Series
        Get
            Return List(CInt(Index) - 1)
        End Get
    End Property

    Public ReadOnly Property Count As Integer
        Get
            Return List.Count
        End Get
    End Property
End Class

''' <summary>One chart series: its name and the sheet ranges (e.g. "=Sheet1!B2:B9") of its values.</summary>
Public Class Series
    Public Property Name As Object
    Public Property Values As Object
    Public Property XValues As Object
End Class
