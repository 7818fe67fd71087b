' Builds a monthly report for one station as an Excel worksheet through COM interop, with one row
' per day (rows 5 to 35, whatever the month's length) and three summary rows (36 to 38).
' btnReport_Click builds the sheet on the UI thread and leaves Excel open for the user.
' btnPrint_Click runs prints on a worker thread; prints builds the same sheet, shows Excel's print
' preview, then closes the workbook unsaved and quits Excel. Both read day rows from
' DatabaseLayer.tblDailyMonthlyReport for stWmocode, using the month and year chosen in the combo
' boxes, and both write through the shared worksheet field. Option Compare Text makes every string
' comparison in this file case-insensitive.
Option Compare Text

Imports Microsoft.Office

Imports Excel = Microsoft.Office.Interop.Excel

''' <summary>
''' Sheet columns as filled by the data loops: A day number; B–D air temperature min, max, avg; E–G
''' humidity min, max, avg; H rain sum; I–J maximum wind speed and its direction; K evaporation; L
''' sunshine; M–O humidity at 03:00, 09:00 and 15:00; P–Q surface temperature min and max. Any
''' change to this mapping has to be made in prints and btnReport_Click alike, since each holds its
''' own copy.
''' </summary>
Public Class frmReportMonthly
    Dim tblSensors_Main_Ref As DataTable
    Dim tblSensors_Main_wind As DataTable
    Dim tblSensors_Main_windD As DataTable
    Dim dt3 As Date
    Dim dt4 As Date
    Dim dt As String
    Dim dt2 As String
    ''' <summary>
    ''' The sheet under construction. prints and btnReport_Click both assign it, so whichever run
    ''' started last replaces the reference the other one was using.
    ''' </summary>
    Private worksheet As Excel._Worksheet
    ''' <summary>
    ''' Worker thread for prints. btnPrint_Click creates a new one on every click and waits on it
    ''' with Join.
    ''' </summary>
    Dim Printthread As System.Threading.Thread
    Dim Stationlist As New List(Of String)
    Dim WMOCodelist As New List(Of String)

    ''' <summary>
    ''' Selects the first month and the current year, and shrinks the form to fit the primary
    ''' screen's working area. It then applies English or Farsi captions according to the language
    ''' value in the registry.
    ''' </summary>
    Private Sub frmReportMonthly_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The reports turn SelectedIndex + 1 into the month number, so the items in cmbMonth must
        ' run in calendar order from index 0.
        cmbMonth.SelectedIndex = 0
        ' The year is matched as a four-digit string (Format pads, so 987 would become "0987"). If
        ' that string is not among the items, no year is selected, and the report's
        ' cmbYear.SelectedItem.ToString later throws into the build's catch.
        cmbYear.SelectedItem = Format(DateTime.Now.Year, "0000")
        ' Only the size is capped and the location is not changed, so a form larger than the
        ' working area is cut down to its width and height.
        Me.Width = Math.Min(Me.Width, Screen.PrimaryScreen.WorkingArea.Width)
        Me.Height = Math.Min(Me.Height, Screen.PrimaryScreen.WorkingArea.Height)
        Try
            ' Any value other than "English", compared case-insensitively under Option Compare
            ' Text, selects Farsi. An exception from the registry read is swallowed, and the
            ' designer captions stay in place.
            If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                setToEnglish()
            Else
                setToFarsi()
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Turns an English month name into its two-digit number. The text is trimmed and compared
    ''' case-insensitively, so " march " gives "03". Any text that is not one of the twelve names
    ''' gives "??".
    ''' </summary>
    Function GetMonth(ByVal dates As String) As String

        If Trim(dates) = "January" Then
            Return "01"
        ElseIf Trim(dates) = "February" Then
            Return "02"
        ElseIf Trim(dates) = "March" Then
            Return "03"
        ElseIf Trim(dates) = "April" Then
            Return "04"
        ElseIf Trim(dates) = "May" Then
            Return "05"
        ElseIf Trim(dates) = "June" Then
            Return "06"
        ElseIf Trim(dates) = "July" Then
            Return "07"
        ElseIf Trim(dates) = "August" Then
            Return "08"
        ElseIf Trim(dates) = "September" Then
            Return "09"
        ElseIf Trim(dates) = "October" Then
            Return "10"
        ElseIf Trim(dates) = "November" Then
            Return "11"
        ElseIf Trim(dates) = "December" Then
            Return "12"
        Else
            Return "??"
        End If
    End Function
    ''' <summary>
    ''' Worker-thread version of the report. It builds the sheet in a hidden Excel instance, shows
    ''' the print preview, then closes the workbook without saving and quits Excel. The sheet steps
    ''' mirror btnReport_Click, except for a row-1 height of 80, a title merged only across B1:I1,
    ''' D36 and D38 read back, and a maximum wind speed rounded to a whole number.
    ''' </summary>
    Sub prints()
        ' This property is shared across all controls. Turning it off lets this worker thread set
        ' ProgressBar1 and read cmbMonth and cmbYear directly, without an exception for
        ' cross-thread access.
        CheckForIllegalCrossThreadCalls = False
        Me.ProgressBar1.Minimum = 0
        ProgressBar1.Value = 0

        Dim xlappp As Excel.Application

        Try
            ' Excel is created from its ProgID at run time. If creation fails, the catch tells
            ' the user to install Excel and no sheet is built.
            Dim g As New Guid("00024500-0000-0000-C000-000000000046")
            Dim t2 As Type = Type.GetTypeFromCLSID(g)
            xlappp = CreateObject("Excel.Application")
            ' CreateObject reports a failure by throwing, which lands in the catch below. This
            ' test covers a creation that returns Nothing, and it leaves before any sheet work
            ' starts.
            If (xlappp Is Nothing) Then
                MsgBox("ERROR: EXCEL couldn't be started!")
                System.Environment.ExitCode = 0
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox("Please install Microsoft office excel.", MsgBoxStyle.Information)
            Exit Sub
        End Try
        ' Excel stays hidden while the layout and data are written. It is made visible only just
        ' before the preview.
        xlappp.Visible = False

        Dim xlBook As Excel._Workbook
        Dim xlSheets As Excel.Sheets
        Dim xlBooks As Excel.Workbooks
        xlBooks = xlappp.Workbooks
        ' The xlWBATWorksheet template gives a new workbook with a single worksheet, and Item(1)
        ' then picks that sheet.
        xlBook = xlBooks.Add(Excel.XlWBATemplate.xlWBATWorksheet)
        xlSheets = xlBook.Worksheets
        worksheet = xlSheets.Item(1)
        If worksheet Is Nothing Then
            MsgBox("Can not create worksheet.", MsgBoxStyle.Exclamation)
            ' This early exit skips the close-and-quit steps at the end of the method, so the
            ' Excel instance started above is quit here first.
            xlappp.Quit()
            Exit Sub
        End If
        Try

            ' Centring is applied to every cell of the sheet, so the title, the headers, the day
            ' rows and the summaries all inherit it.
            worksheet.Cells.HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignCenter
            worksheet.Cells.VerticalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignCenter

            ' Rows 3 and 4 hold the two-level column headers for every column from A to Q.
            worksheet.Range("A3", "Q4").Font.Bold = True

            ' The first row is made tall enough for the three-line title written into B1.
            worksheet.Range("B1").RowHeight = 80


            ' The title has three lines. The first is message _0138. The second is _0142 followed
            ' by stProvince. The third is _0139, stName, _0140, the month text, _0141 and the year
            ' text. Each GetMsgByCode_Lang call reads the language registry value again.
            worksheet.Range("B1").Value = GetMsgByCode_Lang("_0138", GetRegKey("Software\Lordabex\AWS\Config", "language")) & vbNewLine & GetMsgByCode_Lang("_0142", GetRegKey("Software\Lordabex\AWS\Config", "language")) & stProvince & vbNewLine & GetMsgByCode_Lang("_0139", GetRegKey("Software\Lordabex\AWS\Config", "language")) & stName & GetMsgByCode_Lang("_0140", GetRegKey("Software\Lordabex\AWS\Config", "language")) & Me.cmbMonth.SelectedItem.ToString & GetMsgByCode_Lang("_0141", GetRegKey("Software\Lordabex\AWS\Config", "language")) & Me.cmbYear.SelectedItem.ToString

            ' Row 3 is made tall for the two-line headers. Setting ColumnWidth through one cell
            ' resizes its whole column.
            worksheet.Range("B3").RowHeight = 40
            worksheet.Range("B3").ColumnWidth = 5
            worksheet.Range("I3").ColumnWidth = 5
            worksheet.Range("J3").ColumnWidth = 5
            worksheet.Range("C3").ColumnWidth = 5
            worksheet.Range("D3").ColumnWidth = 5
            worksheet.Range("E3").ColumnWidth = 5
            worksheet.Range("F3").ColumnWidth = 5
            worksheet.Range("G3").ColumnWidth = 5
            worksheet.Range("K3").ColumnWidth = 5
            worksheet.Range("H3").ColumnWidth = 7
            ' This later width of 6 for column K replaces the 5 set a few steps above.
            worksheet.Range("K3").ColumnWidth = 6
            worksheet.Range("A3").ColumnWidth = 7
            worksheet.Range("Q3").ColumnWidth = 5
            worksheet.Range("P3").ColumnWidth = 5
            worksheet.Range("O3").ColumnWidth = 5
            worksheet.Range("N3").ColumnWidth = 5
            worksheet.Range("M3").ColumnWidth = 5
            worksheet.Range("L3").ColumnWidth = 5

            ' B1:I1 holds the title. B3:D3, E3:G3 and I3:J3 are group headers above their row-4
            ' sub-headers. Columns A, H and K to Q carry a single header spanning rows 3 and 4.
            worksheet.Range("B1", "I1").MergeCells = True
            worksheet.Range("B3", "D3").MergeCells = True
            worksheet.Range("E3", "G3").MergeCells = True
            worksheet.Range("H3", "H4").MergeCells = True
            worksheet.Range("I3", "J3").MergeCells = True
            worksheet.Range("K3", "K4").MergeCells = True
            worksheet.Range("A3", "A4").MergeCells = True
            worksheet.Range("L3", "L4").MergeCells = True
            worksheet.Range("M3", "M4").MergeCells = True
            worksheet.Range("N3", "N4").MergeCells = True
            worksheet.Range("O3", "O4").MergeCells = True
            worksheet.Range("P3", "P4").MergeCells = True
            worksheet.Range("Q3", "Q4").MergeCells = True

            ' Each header goes into the top-left cell of its merged area. For example, Cells(3, 2)
            ' is B3, the first cell of B3:D3.
            worksheet.Cells(3, 1) = GetMsgByCode_Lang("_0143", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            ' Every data cell for days 1 to 31 starts as "-". A day with no row, or a null field,
            ' keeps the dash. Excel's SUM, AVERAGE, MIN and MAX ignore these text cells when
            ' working over a range.
            worksheet.Range("B5", "Q35").Value = "-"
            worksheet.Cells(3, 2) = GetMsgByCode_Lang("_0121", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            worksheet.Cells(3, 5) = GetMsgByCode_Lang("_0122", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            ' Columns H, L, M, N, O, P and Q get a second header line after vbNewLine, holding a
            ' unit, a second message or an hour. M, N and O share message _0147 and differ only in
            ' the hour line.
            worksheet.Cells(3, 8) = GetMsgByCode_Lang("_0144", GetRegKey("Software\Lordabex\AWS\Config", "language")) & vbNewLine & "(mm) "
            worksheet.Cells(3, 9) = GetMsgByCode_Lang("_0124", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            worksheet.Cells(3, 11) = GetMsgByCode_Lang("_0125", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            worksheet.Cells(3, 12) = GetMsgByCode_Lang("_0145", GetRegKey("Software\Lordabex\AWS\Config", "language")) & vbNewLine & GetMsgByCode_Lang("_0146", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            worksheet.Cells(3, 13) = GetMsgByCode_Lang("_0147", GetRegKey("Software\Lordabex\AWS\Config", "language")) & vbNewLine & " 03:00"
            worksheet.Cells(3, 14) = GetMsgByCode_Lang("_0147", GetRegKey("Software\Lordabex\AWS\Config", "language")) & vbNewLine & " 09:00"
            worksheet.Cells(3, 15) = GetMsgByCode_Lang("_0147", GetRegKey("Software\Lordabex\AWS\Config", "language")) & vbNewLine & " 15:00"
            worksheet.Cells(3, 16) = GetMsgByCode_Lang("_0148", GetRegKey("Software\Lordabex\AWS\Config", "language")) & vbNewLine & "C"
            worksheet.Cells(3, 17) = GetMsgByCode_Lang("_0149", GetRegKey("Software\Lordabex\AWS\Config", "language")) & vbNewLine & "C"

            ' Sub-headers _0126, _0127 and _0128 repeat over the temperature group (B–D) and the
            ' humidity group (E–G). They follow the same min, max, average order in which the data
            ' loop fills those columns.
            worksheet.Cells(4, 2) = GetMsgByCode_Lang("_0126", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            worksheet.Cells(4, 3) = GetMsgByCode_Lang("_0127", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            worksheet.Cells(4, 4) = GetMsgByCode_Lang("_0128", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            worksheet.Cells(4, 5) = GetMsgByCode_Lang("_0126", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            worksheet.Cells(4, 6) = GetMsgByCode_Lang("_0127", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            worksheet.Cells(4, 7) = GetMsgByCode_Lang("_0128", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            worksheet.Cells(4, 8) = GetMsgByCode_Lang("_0129", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            worksheet.Cells(4, 9) = GetMsgByCode_Lang("_0130", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            worksheet.Cells(4, 10) = GetMsgByCode_Lang("_0131", GetRegKey("Software\Lordabex\AWS\Config", "language"))

            ' Rows run from day 1 to day 31 whatever the month's length, so a day's row is day +
            ' 4. For example, day 17 is row 21.
            For iday = 1 To 31
                worksheet.Cells(iday + 4, 1) = iday
            Next

            ' Dashed inner borders and a thick double outline cover A3:Q38, which includes the
            ' three summary rows.
            worksheet.Range("A3", "Q38").Cells.Borders.LineStyle = Excel.XlLineStyle.xlDash
            worksheet.Range("A3", "Q38").Cells.BorderAround(Excel.XlLineStyle.xlDouble, Excel.XlBorderWeight.xlThick, _
                                             Excel.XlColorIndex.xlColorIndexAutomatic)

            Dim tblDaily As DataTable
            Dim month, year As Integer
            ' SelectedIndex 0 becomes month 1. cmbYear.SelectedItem is converted to Integer by
            ' late binding.
            month = cmbMonth.SelectedIndex + 1
            year = cmbYear.SelectedItem
            Try
                tblDaily = New DataTable

                ' Fills tblDaily for station stWmocode, month and year. The loop below reads
                ' columns by name (day, AirTemperatureMin, RainSum, WSMax and so on), so the table
                ' has to supply exactly those names.
                DatabaseLayer.tblDailyMonthlyReport(tblDaily, stWmocode, month, year)
                ' With zero rows, Maximum becomes -1, which ProgressBar rejects with an exception.
                ' The catch after the loop then skips all data, and the sheet keeps only dashes,
                ' so the summaries come out as 0 or "-".
                Me.ProgressBar1.Maximum = tblDaily.Rows.Count - 1
                Me.ProgressBar1.Visible = True
                Dim i As Integer
                ' Each row writes its non-null fields into row day + 4. Math.Round uses
                ' round-half-to-even by default, so a humidity of 62.5 becomes 62 and 63.5 becomes
                ' 64. An exception on any row ends the loop, and the days not yet written keep
                ' their dashes.
                For i = 0 To tblDaily.Rows.Count - 1
                    Me.ProgressBar1.Value = i

                    If Not IsDBNull(tblDaily.Rows(i).Item("AirTemperatureMin")) Then
                        ' Temperatures keep one decimal, so 12.34 becomes 12.3 and -3.46 becomes
                        ' -3.5.
                        worksheet.Cells(tblDaily.Rows(i).Item("day") + 4, 2) = Math.Round(tblDaily.Rows(i).Item("AirTemperatureMin"), 1)
                    End If

                    If Not IsDBNull(tblDaily.Rows(i).Item("AirTemperatureMax")) Then
                        worksheet.Cells(tblDaily.Rows(i).Item("day") + 4, 3) = Math.Round(tblDaily.Rows(i).Item("AirTemperatureMax"), 1)
                    End If
                    If Not IsDBNull(tblDaily.Rows(i).Item("AirTemperatureAvg")) Then
                        worksheet.Cells(tblDaily.Rows(i).Item("day") + 4, 4) = Math.Round(tblDaily.Rows(i).Item("AirTemperatureAvg"), 1)
                    End If
                    If Not IsDBNull(tblDaily.Rows(i).Item("HumidityMin")) Then
                        ' Humidity is rounded to a whole number with no digits argument.
                        worksheet.Cells(tblDaily.Rows(i).Item("day") + 4, 5) = Math.Round(tblDaily.Rows(i).Item("HumidityMin"))
                    End If
                    If Not IsDBNull(tblDaily.Rows(i).Item("HumidityMax")) Then
                        worksheet.Cells(tblDaily.Rows(i).Item("day") + 4, 6) = Math.Round(tblDaily.Rows(i).Item("HumidityMax"))
                    End If
                    If Not IsDBNull(tblDaily.Rows(i).Item("HumidityAvg")) Then
                        worksheet.Cells(tblDaily.Rows(i).Item("day") + 4, 7) = Math.Round(tblDaily.Rows(i).Item("HumidityAvg"))
                    End If
                    If Not IsDBNull(tblDaily.Rows(i).Item("RainSum")) Then
                        ' Rain is the only field kept to two decimals, so 3.456 becomes 3.46.
                        worksheet.Cells(tblDaily.Rows(i).Item("day") + 4, 8) = Math.Round(tblDaily.Rows(i).Item("RainSum"), 2)
                    End If
                    If Not IsDBNull(tblDaily.Rows(i).Item("WSMax")) Then
                        ' The maximum wind speed is rounded to a whole number. The J38 lookup
                        ' after the summaries compares against these rounded values.
                        worksheet.Cells(tblDaily.Rows(i).Item("day") + 4, 9) = Math.Round(tblDaily.Rows(i).Item("WSMax"))
                    End If

                    ' The direction of the day's maximum wind is fetched with a separate query,
                    ' passing the raw WSMax as a string. When WSMax is null, CStr throws, the
                    ' empty catch swallows it, and column J keeps "-".
                    Dim wdMax As Single
                    Try
                        wdMax = DatabaseLayer.tblDaily_GetWDMAX_Monthly(stWmocode, month, CStr(tblDaily.Rows(i).Item("WSMax")), tblDaily.Rows(i).Item("day"))
                        If IsDBNull(wdMax) Then
                        Else
                            ' The direction is rounded to the nearest 10. For example, 237 gives
                            ' Round(23.7) = 24, so 240, and 245 gives Round(24.5) = 24 by
                            ' half-to-even, also 240.
                            worksheet.Cells(tblDaily.Rows(i).Item("day") + 4, 10) = Math.Round(wdMax / 10) * 10
                        End If
                    Catch ex As Exception

                    End Try

                    If Not IsDBNull(tblDaily.Rows(i).Item("Evaporation")) Then
                        worksheet.Cells(tblDaily.Rows(i).Item("day") + 4, 11) = Math.Round(tblDaily.Rows(i).Item("Evaporation"), 1)
                    End If
                    If Not IsDBNull(tblDaily.Rows(i).Item("SunShine")) Then
                        ' Sunshine that rounds to 0.0 (for example 0.04) is not written, so that
                        ' day shows "-" instead of 0.
                        If ((Math.Round(tblDaily.Rows(i).Item("SunShine"), 1)) <> 0) Then
                            worksheet.Cells(tblDaily.Rows(i).Item("day") + 4, 12) = Math.Round(tblDaily.Rows(i).Item("SunShine"), 1)
                        End If
                    End If
                    ' The three fixed-hour humidity readings go into M, N and O as whole numbers.
                    If Not IsDBNull(tblDaily.Rows(i).Item("Humidity03")) Then
                        worksheet.Cells(tblDaily.Rows(i).Item("day") + 4, 13) = Math.Round(tblDaily.Rows(i).Item("Humidity03"))
                    End If
                    If Not IsDBNull(tblDaily.Rows(i).Item("Humidity09")) Then
                        worksheet.Cells(tblDaily.Rows(i).Item("day") + 4, 14) = Math.Round(tblDaily.Rows(i).Item("Humidity09"))
                    End If
                    If Not IsDBNull(tblDaily.Rows(i).Item("Humidity15")) Then
                        worksheet.Cells(tblDaily.Rows(i).Item("day") + 4, 15) = Math.Round(tblDaily.Rows(i).Item("Humidity15"))
                    End If
                    ' Surface temperature minimum and maximum go into P and Q with one decimal.
                    If Not IsDBNull(tblDaily.Rows(i).Item("SurfaceTempMin")) Then
                        worksheet.Cells(tblDaily.Rows(i).Item("day") + 4, 16) = Math.Round(tblDaily.Rows(i).Item("SurfaceTempMin"), 1)
                    End If
                    If Not IsDBNull(tblDaily.Rows(i).Item("SurfaceTempMax")) Then
                        worksheet.Cells(tblDaily.Rows(i).Item("day") + 4, 17) = Math.Round(tblDaily.Rows(i).Item("SurfaceTempMax"), 1)
                    End If

                Next

            Catch ex As Exception
            End Try
            '(Sum,Average,Min,Max)

            worksheet.Cells(36, 1) = GetMsgByCode_Lang("_0133", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            ' A36 to A38 label the summary rows. By the formulas used below, row 36 holds sums,
            ' row 37 holds averages and row 38 holds a minimum or maximum. Summary cells that get
            ' no value are filled with palette colour 15.
            worksheet.Cells(37, 1) = GetMsgByCode_Lang("_0132", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            worksheet.Cells(38, 1) = GetMsgByCode_Lang("_0134", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            'Temperature
            worksheet.Range("B36").Formula = "=SUM(B5:B35)"
            ' Every summary cell follows the same steps. Place a formula, read its computed Value
            ' into res, then overwrite the formula with the rounded number, or with "-" when res
            ' lies outside ±99999. The finished sheet therefore holds plain values, not formulas.
            Dim res As Single
            ' An Excel error result, such as #DIV/0! from AVERAGE over a column of dashes only,
            ' comes back through interop as a large negative error code. That code fails the
            ' ±99999 test, so the cell becomes "-".
            res = worksheet.Range("B36").Value

            ' A SUM over a column of dashes only is 0. It passes the test and is written as 0,
            ' while the matching AVERAGE turns into "-".
            If res > 99999 Or res < -99999 Then
                worksheet.Range("B36").Value = "-"
            Else
                worksheet.Range("B36").Value = Math.Round(res, 1)
            End If


            worksheet.Range("B37").Formula = "=AVERAGE(B5:B35)"
            res = worksheet.Range("B37").Value
            If res > 99999 Or res < -99999 Then
                worksheet.Range("B37").Value = "-"
            Else
                worksheet.Range("B37").Value = Math.Round(res, 1)
            End If


            ' For the daily-minimum column, row 38 is a MIN. For the daily-maximum column C, row
            ' 38 below is a MAX.
            worksheet.Range("B38").Formula = "=MIN(B5:B35)"
            res = worksheet.Range("B38").Value
            If res > 99999 Or res < -99999 Then
                worksheet.Range("B38").Value = "-"
            Else
                worksheet.Range("B38").Value = Math.Round(res, 1)
            End If
            worksheet.Range("C36").Formula = "=SUM(C5:C35)"
            res = worksheet.Range("C36").Value

            If res > 99999 Or res < -99999 Then
                worksheet.Range("C36").Value = "-"
            Else
                worksheet.Range("C36").Value = Math.Round(res, 1)
            End If
            worksheet.Range("C37").Formula = "=AVERAGE(C5:C35)"
            res = worksheet.Range("C37").Value

            If res > 99999 Or res < -99999 Then
                worksheet.Range("C37").Value = "-"
            Else
                worksheet.Range("C37").Value = Math.Round(res, 1)
            End If
            worksheet.Range("C38").Formula = "=MAX(C5:C35)"
            res = worksheet.Range("C38").Value

            If res > 99999 Or res < -99999 Then
                worksheet.Range("C38").Value = "-"
            Else
                worksheet.Range("C38").Value = Math.Round(res, 1)
            End If

            ' D36 gets no formula. Reading the empty cell gives Nothing, which converts to 0 in
            ' res, and the IsNot Nothing test then leaves the cell empty and only shaded.
            worksheet.Range("D36").Interior.ColorIndex = 15
            res = worksheet.Range("D36").Value

            If res > 99999 Or res < -99999 Then
                worksheet.Range("D36").Value = "-"
            ElseIf worksheet.Range("D36").Value IsNot Nothing Then
                worksheet.Range("D36").Value = Math.Round(res, 1)
            End If
            worksheet.Range("D37").Formula = "=AVERAGE(D5:D35)"
            res = worksheet.Range("D37").Value

            If res > 99999 Or res < -99999 Then
                worksheet.Range("D37").Value = "-"
            Else
                worksheet.Range("D37").Value = Math.Round(res, 1)
            End If
            ' D38 is handled like D36: it is shaded, has no formula, and its empty value is not
            ' overwritten.
            worksheet.Range("D38").Interior.ColorIndex = 15
            res = worksheet.Range("D38").Value


            If res > 99999 Or res < -99999 Then
                worksheet.Range("D38").Value = "-"
            ElseIf worksheet.Range("D38").Value IsNot Nothing Then
                worksheet.Range("D38").Value = Math.Round(res, 1)
            End If
            'Humidity
            worksheet.Range("E36").Formula = "=SUM(E5:E35)"
            res = worksheet.Range("E36").Value

            If res > 99999 Or res < -99999 Then
                worksheet.Range("E36").Value = "-"
            Else
                worksheet.Range("E36").Value = Math.Round(res)
            End If
            worksheet.Range("E37").Formula = "=AVERAGE(E5:E35)"
            res = worksheet.Range("E37").Value

            If res > 99999 Or res < -99999 Then
                worksheet.Range("E37").Value = "-"
            Else
                worksheet.Range("E37").Value = Math.Round(res)
            End If
            worksheet.Range("E38").Formula = "=MIN(E5:E35)"
            res = worksheet.Range("E38").Value

            If res > 99999 Or res < -99999 Then
                worksheet.Range("E38").Value = "-"
            Else
                worksheet.Range("E38").Value = Math.Round(res)
            End If
            worksheet.Range("F36").Formula = "=SUM(F5:F35)"
            res = worksheet.Range("F36").Value

            If res > 99999 Or res < -99999 Then
                worksheet.Range("F36").Value = "-"
            Else
                worksheet.Range("F36").Value = Math.Round(res)
            End If
            worksheet.Range("F37").Formula = "=AVERAGE(F5:F35)"
            res = worksheet.Range("F37").Value

            If res > 99999 Or res < -99999 Then
                worksheet.Range("F37").Value = "-"
            Else
                worksheet.Range("F37").Value = Math.Round(res)
            End If
            worksheet.Range("F38").Formula = "=MAX(F5:F35)"
            res = worksheet.Range("F38").Value

            If res > 99999 Or res < -99999 Then
                worksheet.Range("F38").Value = "-"
            Else
                worksheet.Range("F38").Value = Math.Round(res)
            End If
            ' The daily average humidity column G gets only an average. G36 and G38 are shaded.
            worksheet.Range("G36").Interior.ColorIndex = 15
            worksheet.Range("G37").Formula = "=AVERAGE(G5:G35)"
            res = worksheet.Range("G37").Value

            If res > 99999 Or res < -99999 Then
                worksheet.Range("G37").Value = "-"
            Else
                worksheet.Range("G37").Value = Math.Round(res)
            End If
            worksheet.Range("G38").Interior.ColorIndex = 15

            'Rain 
            worksheet.Range("H36").Formula = "=SUM(H5:H35)"
            ' Rain gets only a monthly total. H37 and H38 are shaded by the H37:L38 fill further
            ' down.
            res = worksheet.Range("H36").Value

            If res > 99999 Or res < -99999 Then
                worksheet.Range("H36").Value = "-"
            Else
                worksheet.Range("H36").Value = Math.Round(res, 1)
            End If
            'Wind
            Try
                ' I38 takes the month's highest wind speed, rounded here to a whole number. res
                ' keeps the unrounded value for the search below.
                worksheet.Range("I38").Formula = "=MAX(I5:I35)"
                res = worksheet.Range("I38").Value

                If res > 99999 Or res < -99999 Then
                    worksheet.Range("I38").Value = "-"
                Else
                    worksheet.Range("I38").Value = Math.Round(res)
                End If
                'DIR MAX should shows based on the WS Max 
                Dim tempS, tempd As String
                ' Scans from day 1 down and copies into J38 the direction of the first day whose
                ' speed equals res, so the earliest day wins a tie. For example, if days 3 and 18
                ' both reach 12, day 3's direction is used. If res fell outside ±99999, no day
                ' matches and J38 stays empty.
                For k = 5 To 35


                    tempS = "I" & k
                    tempd = "J" & k
                    Try
                        ' Dash cells are skipped before CSng, which could not convert them. Any
                        ' other conversion error is swallowed for that cell only, and the scan
                        ' goes on.
                        If CStr(worksheet.Range(tempS).Value) <> "-" Then
                            If CSng(worksheet.Range(tempS).Value) = res Then
                                worksheet.Range("J38").Value = worksheet.Range(tempd).Value
                                Exit For
                            End If
                        End If
                    Catch ex As Exception

                    End Try
                Next
            Catch ex As Exception

            End Try


            ' Evaporation gets only a monthly total with one decimal. Excel accepts the lowercase
            ' function name.
            worksheet.Range("K36").Formula = "=sum(K5:K35)"
            res = worksheet.Range("K36").Value

            If res > 99999 Or res < -99999 Then
                worksheet.Range("K36").Value = "-"
            Else
                worksheet.Range("K36").Value = Math.Round(res, 1)
            End If

            ' The whole H37:L38 block is shaded first, then I38 and J38 are set back to palette
            ' colour 2 because they hold the wind maximum and its direction. Swapping the order
            ' would cover those two cells.
            worksheet.Range("H37", "L38").Interior.ColorIndex = 15
            worksheet.Range("I38").Interior.ColorIndex = 2
            worksheet.Range("J38").Interior.ColorIndex = 2
            worksheet.Range("I36").Interior.ColorIndex = 15
            worksheet.Range("J36").Interior.ColorIndex = 15

            'SunShine
            worksheet.Range("L36").Formula = "=SUM(L5:L35)"
            ' Sunshine gets only a monthly total. L37 and L38 are shaded.
            res = worksheet.Range("L36").Value

            If res > 99999 Or res < -99999 Then
                worksheet.Range("L36").Value = "-"
            Else
                worksheet.Range("L36").Value = Math.Round(res, 1)
            End If
            worksheet.Range("L37").Interior.ColorIndex = 15
            worksheet.Range("L38").Interior.ColorIndex = 15
            ' Each fixed-hour humidity column (M, N, O) gets a one-decimal sum and a whole-number
            ' average, and row 38 is shaded.
            worksheet.Range("M36").Formula = "=SUM(M5:M35)"
            res = worksheet.Range("M36").Value

            If res > 99999 Or res < -99999 Then
                worksheet.Range("M36").Value = "-"
            Else
                worksheet.Range("M36").Value = Math.Round(res, 1)
            End If
            worksheet.Range("M37").Formula = "=AVERAGE(M5:M35)"
            res = worksheet.Range("M37").Value

            If res > 99999 Or res < -99999 Then
                worksheet.Range("M37").Value = "-"
            Else
                worksheet.Range("M37").Value = Math.Round(res)
            End If
            worksheet.Range("M38").Interior.ColorIndex = 15
            worksheet.Range("N36").Formula = "=SUM(N5:N35)"
            res = worksheet.Range("N36").Value

            If res > 99999 Or res < -99999 Then
                worksheet.Range("N36").Value = "-"
            Else
                worksheet.Range("N36").Value = Math.Round(res, 1)
            End If
            worksheet.Range("N37").Formula = "=AVERAGE(N5:N35)"
            res = worksheet.Range("N37").Value

            If res > 99999 Or res < -99999 Then
                worksheet.Range("N37").Value = "-"
            Else
                worksheet.Range("N37").Value = Math.Round(res)
            End If
            worksheet.Range("N38").Interior.ColorIndex = 15

            worksheet.Range("O36").Formula = "=SUM(O5:O35)"
            res = worksheet.Range("O36").Value

            If res > 99999 Or res < -99999 Then
                worksheet.Range("O36").Value = "-"
            Else
                worksheet.Range("O36").Value = Math.Round(res, 1)
            End If
            worksheet.Range("O37").Formula = "=AVERAGE(O5:O35)"
            res = worksheet.Range("O37").Value

            If res > 99999 Or res < -99999 Then
                worksheet.Range("O37").Value = "-"
            Else
                worksheet.Range("O37").Value = Math.Round(res)
            End If
            worksheet.Range("O38").Interior.ColorIndex = 15
            ' Surface temperature gets only the month's lowest minimum in P38 and highest maximum
            ' in Q38. Rows 36 and 37 of both columns are shaded.
            worksheet.Range("P38").Formula = "=MIN(P5:P35)"
            res = worksheet.Range("P38").Value

            If res > 99999 Or res < -99999 Then
                worksheet.Range("P38").Value = "-"
            Else
                worksheet.Range("P38").Value = Math.Round(res, 1)
            End If
            worksheet.Range("P37").Interior.ColorIndex = 15
            worksheet.Range("P36").Interior.ColorIndex = 15

            worksheet.Range("Q38").Formula = "=MAX(Q5:Q35)"
            res = worksheet.Range("Q38").Value

            If res > 99999 Or res < -99999 Then
                worksheet.Range("Q38").Value = "-"
            Else
                worksheet.Range("Q38").Value = Math.Round(res, 1)
            End If
            worksheet.Range("Q37").Interior.ColorIndex = 15
            worksheet.Range("Q36").Interior.ColorIndex = 15

            ' Excel is shown and the sheet activated once the build has finished, before the
            ' preview step.
            xlappp.Visible = True
            worksheet.Activate()

        Catch ex As Exception
            ' Any error not caught by the inner handlers ends the sheet build here and shows
            ' messages _0135 and _0136. The preview and shutdown steps below still run.
            MsgBox(GetMsgByCode_Lang("_0135", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information, GetMsgByCode_Lang("_0136", GetRegKey("Software\Lordabex\AWS\Config", "language")))
        End Try
        ' PrintPreview does not return until the user closes the preview. Excel is then hidden
        ' again before shutdown.
        Try
            xlappp.Visible = True
            worksheet.PrintPreview()

            xlappp.Visible = False

        Catch ex As Exception

        End Try
        Try
            ' Closes the workbook without saving and quits Excel, then releases the COM reference
            ' to the application. Errors here are ignored so that the progress bar is still
            ' hidden.
            xlBook.Close(False)
            xlappp.Quit()
            System.Runtime.InteropServices.Marshal.ReleaseComObject(xlappp)
        Catch ex As Exception

        End Try
        ' The bar is hidden whether the report succeeded or not.
        Me.ProgressBar1.Visible = False
    End Sub
    ''' <summary>
    ''' Builds the same report as prints, but on the UI thread, and leaves the Excel instance open
    ''' and visible for the user to keep or close. It differs from prints in a 100-point title row
    ''' merged across B1:L1, D36 and D38 only shaded, and a maximum wind speed kept to one decimal.
    ''' It enables btnPrint when the build has run.
    ''' </summary>
    Private Sub btnReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReport.Click
        ' This Excel instance is never quit by this method. Once shown, it belongs to the user.
        Dim xlappp As Excel.Application
        Try
            Me.ProgressBar1.Minimum = 0
            ProgressBar1.Value = 0
            Try
                Dim g As New Guid("00024500-0000-0000-C000-000000000046")
                Dim t As Type = Type.GetTypeFromCLSID(g)
                ' CreateObject throws when Excel is missing, and the catch below reports that and
                ' returns before any sheet is made.
                xlappp = CreateObject("Excel.Application")
                If (xlappp Is Nothing) Then
                    MsgBox("ERROR: EXCEL couldn't be started!")
                    System.Environment.ExitCode = 0
                    Exit Sub
                End If
            Catch ex As Exception
                MsgBox("Please install Microsoft office excel.", MsgBoxStyle.Information)
                Exit Sub
            End Try
            Dim xlBook As Excel._Workbook
            Dim xlSheets As Excel.Sheets
            Dim xlBooks As Excel.Workbooks
            xlBooks = xlappp.Workbooks
            xlBook = xlBooks.Add(Excel.XlWBATemplate.xlWBATWorksheet)
            xlSheets = xlBook.Worksheets
            worksheet = xlSheets.Item(1)
            If worksheet Is Nothing Then
                MsgBox("Can not create worksheet.", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            ' Hidden during the build and shown just before the method ends.
            xlappp.Visible = False
            Try
                worksheet.Cells.HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignCenter
                worksheet.Cells.VerticalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignCenter

                worksheet.Range("A3", "Q4").Font.Bold = True

                ' The taller row here suits the wider title merged across B1:L1.
                worksheet.Range("B1").RowHeight = 100


                worksheet.Range("B1").Value = GetMsgByCode_Lang("_0138", GetRegKey("Software\Lordabex\AWS\Config", "language")) & vbNewLine & GetMsgByCode_Lang("_0142", GetRegKey("Software\Lordabex\AWS\Config", "language")) & stProvince & vbNewLine & GetMsgByCode_Lang("_0139", GetRegKey("Software\Lordabex\AWS\Config", "language")) & stName & GetMsgByCode_Lang("_0140", GetRegKey("Software\Lordabex\AWS\Config", "language")) & Me.cmbMonth.SelectedItem.ToString & GetMsgByCode_Lang("_0141", GetRegKey("Software\Lordabex\AWS\Config", "language")) & Me.cmbYear.SelectedItem.ToString

                worksheet.Range("B3").RowHeight = 40
                worksheet.Range("B3").ColumnWidth = 5
                worksheet.Range("I3").ColumnWidth = 5
                worksheet.Range("J3").ColumnWidth = 5
                worksheet.Range("C3").ColumnWidth = 5
                worksheet.Range("D3").ColumnWidth = 5
                worksheet.Range("E3").ColumnWidth = 5
                worksheet.Range("F3").ColumnWidth = 5
                worksheet.Range("G3").ColumnWidth = 5
                worksheet.Range("K3").ColumnWidth = 5
                worksheet.Range("H3").ColumnWidth = 7
                worksheet.Range("K3").ColumnWidth = 6
                worksheet.Range("A3").ColumnWidth = 7
                worksheet.Range("Q3").ColumnWidth = 5
                worksheet.Range("P3").ColumnWidth = 5
                worksheet.Range("O3").ColumnWidth = 5
                worksheet.Range("N3").ColumnWidth = 5
                worksheet.Range("M3").ColumnWidth = 5
                worksheet.Range("L3").ColumnWidth = 5

                worksheet.Range("B1", "L1").MergeCells = True
                worksheet.Range("B3", "D3").MergeCells = True
                worksheet.Range("E3", "G3").MergeCells = True
                worksheet.Range("H3", "H4").MergeCells = True
                worksheet.Range("I3", "J3").MergeCells = True
                worksheet.Range("K3", "K4").MergeCells = True
                worksheet.Range("A3", "A4").MergeCells = True
                worksheet.Range("L3", "L4").MergeCells = True
                worksheet.Range("M3", "M4").MergeCells = True
                worksheet.Range("N3", "N4").MergeCells = True
                worksheet.Range("O3", "O4").MergeCells = True
                worksheet.Range("P3", "P4").MergeCells = True
                worksheet.Range("Q3", "Q4").MergeCells = True

                worksheet.Cells(3, 1) = GetMsgByCode_Lang("_0143", GetRegKey("Software\Lordabex\AWS\Config", "language"))

                ' As in prints, the dashes stand for missing days and fields, and Excel's summary
                ' functions skip them.
                worksheet.Range("B5", "Q35").Value = "-"
                worksheet.Cells(3, 2) = GetMsgByCode_Lang("_0121", GetRegKey("Software\Lordabex\AWS\Config", "language"))
                worksheet.Cells(3, 5) = GetMsgByCode_Lang("_0122", GetRegKey("Software\Lordabex\AWS\Config", "language"))
                worksheet.Cells(3, 8) = GetMsgByCode_Lang("_0144", GetRegKey("Software\Lordabex\AWS\Config", "language")) & vbNewLine & "(mm) "
                worksheet.Cells(3, 9) = GetMsgByCode_Lang("_0124", GetRegKey("Software\Lordabex\AWS\Config", "language"))
                worksheet.Cells(3, 11) = GetMsgByCode_Lang("_0125", GetRegKey("Software\Lordabex\AWS\Config", "language"))
                worksheet.Cells(3, 12) = GetMsgByCode_Lang("_0145", GetRegKey("Software\Lordabex\AWS\Config", "language")) & vbNewLine & GetMsgByCode_Lang("_0146", GetRegKey("Software\Lordabex\AWS\Config", "language"))
                worksheet.Cells(3, 13) = GetMsgByCode_Lang("_0147", GetRegKey("Software\Lordabex\AWS\Config", "language")) & vbNewLine & " 03:00"
                worksheet.Cells(3, 14) = GetMsgByCode_Lang("_0147", GetRegKey("Software\Lordabex\AWS\Config", "language")) & vbNewLine & " 09:00"
                worksheet.Cells(3, 15) = GetMsgByCode_Lang("_0147", GetRegKey("Software\Lordabex\AWS\Config", "language")) & vbNewLine & " 15:00"
                worksheet.Cells(3, 16) = GetMsgByCode_Lang("_0148", GetRegKey("Software\Lordabex\AWS\Config", "language")) & vbNewLine & "C"
                worksheet.Cells(3, 17) = GetMsgByCode_Lang("_0149", GetRegKey("Software\Lordabex\AWS\Config", "language")) & vbNewLine & "C"

                worksheet.Cells(4, 2) = GetMsgByCode_Lang("_0126", GetRegKey("Software\Lordabex\AWS\Config", "language"))
                worksheet.Cells(4, 3) = GetMsgByCode_Lang("_0127", GetRegKey("Software\Lordabex\AWS\Config", "language"))
                worksheet.Cells(4, 4) = GetMsgByCode_Lang("_0128", GetRegKey("Software\Lordabex\AWS\Config", "language"))
                worksheet.Cells(4, 5) = GetMsgByCode_Lang("_0126", GetRegKey("Software\Lordabex\AWS\Config", "language"))
                worksheet.Cells(4, 6) = GetMsgByCode_Lang("_0127", GetRegKey("Software\Lordabex\AWS\Config", "language"))
                worksheet.Cells(4, 7) = GetMsgByCode_Lang("_0128", GetRegKey("Software\Lordabex\AWS\Config", "language"))
                worksheet.Cells(4, 8) = GetMsgByCode_Lang("_0129", GetRegKey("Software\Lordabex\AWS\Config", "language"))
                worksheet.Cells(4, 9) = GetMsgByCode_Lang("_0130", GetRegKey("Software\Lordabex\AWS\Config", "language"))
                worksheet.Cells(4, 10) = GetMsgByCode_Lang("_0131", GetRegKey("Software\Lordabex\AWS\Config", "language"))

                ' Row number is day + 4 for days 1 to 31, for every month.
                For iday = 1 To 31
                    worksheet.Cells(iday + 4, 1) = iday
                Next

                worksheet.Range("A3", "Q38").Cells.Borders.LineStyle = Excel.XlLineStyle.xlDash
                worksheet.Range("A3", "Q38").Cells.BorderAround(Excel.XlLineStyle.xlDouble, Excel.XlBorderWeight.xlThick, _
                                                 Excel.XlColorIndex.xlColorIndexAutomatic)
                Dim tblDaily As DataTable
                Dim month, year As Integer
                month = cmbMonth.SelectedIndex + 1
                ' SelectedItem is converted to Integer by late binding. A missing selection throws
                ' into the build's catch.
                year = cmbYear.SelectedItem
                Try
                    tblDaily = New DataTable

                    DatabaseLayer.tblDailyMonthlyReport(tblDaily, stWmocode, month, year)
                    ' The bar is shown before Maximum is set. With zero rows, the Maximum of -1
                    ' throws, the data loop is skipped, and the bar is hidden again at the end.
                    ProgressBar1.Visible = True
                    Me.ProgressBar1.Maximum = tblDaily.Rows.Count - 1
                    Dim i As Integer
                    ' Same row mapping and rounding as in prints: fields that are not null go to
                    ' row day + 4, and nulls keep "-".
                    For i = 0 To tblDaily.Rows.Count - 1
                        Me.ProgressBar1.Value = i

                        If Not IsDBNull(tblDaily.Rows(i).Item("AirTemperatureMin")) Then
                            worksheet.Cells(tblDaily.Rows(i).Item("day") + 4, 2) = Math.Round(tblDaily.Rows(i).Item("AirTemperatureMin"), 1)
                        End If

                        If Not IsDBNull(tblDaily.Rows(i).Item("AirTemperatureMax")) Then
                            worksheet.Cells(tblDaily.Rows(i).Item("day") + 4, 3) = Math.Round(tblDaily.Rows(i).Item("AirTemperatureMax"), 1)
                        End If
                        If Not IsDBNull(tblDaily.Rows(i).Item("AirTemperatureAvg")) Then
                            worksheet.Cells(tblDaily.Rows(i).Item("day") + 4, 4) = Math.Round(tblDaily.Rows(i).Item("AirTemperatureAvg"), 1)
                        End If
                        If Not IsDBNull(tblDaily.Rows(i).Item("HumidityMin")) Then
                            worksheet.Cells(tblDaily.Rows(i).Item("day") + 4, 5) = Math.Round(tblDaily.Rows(i).Item("HumidityMin"))
                        End If
                        If Not IsDBNull(tblDaily.Rows(i).Item("HumidityMax")) Then
                            worksheet.Cells(tblDaily.Rows(i).Item("day") + 4, 6) = Math.Round(tblDaily.Rows(i).Item("HumidityMax"))
                        End If
                        If Not IsDBNull(tblDaily.Rows(i).Item("HumidityAvg")) Then
                            worksheet.Cells(tblDaily.Rows(i).Item("day") + 4, 7) = Math.Round(tblDaily.Rows(i).Item("HumidityAvg"))
                        End If
                        If Not IsDBNull(tblDaily.Rows(i).Item("RainSum")) Then
                            worksheet.Cells(tblDaily.Rows(i).Item("day") + 4, 8) = Math.Round(tblDaily.Rows(i).Item("RainSum"), 2)
                        End If
                        If Not IsDBNull(tblDaily.Rows(i).Item("WSMax")) Then
                            worksheet.Cells(tblDaily.Rows(i).Item("day") + 4, 9) = Math.Round(tblDaily.Rows(i).Item("WSMax"))
                        End If

                        ' The direction lookup fails silently for a null WSMax, leaving "-" in
                        ' column J.
                        Dim wdMax As Single
                        Try
                            wdMax = DatabaseLayer.tblDaily_GetWDMAX_Monthly(stWmocode, month, CStr(tblDaily.Rows(i).Item("WSMax")), tblDaily.Rows(i).Item("day"))
                            If IsDBNull(wdMax) Then
                            Else
                                ' Rounds to the nearest 10, so 312 gives 310 and 315 gives
                                ' Round(31.5) = 32, so 320.
                                worksheet.Cells(tblDaily.Rows(i).Item("day") + 4, 10) = Math.Round(wdMax / 10) * 10
                            End If
                        Catch ex As Exception

                        End Try

                        If Not IsDBNull(tblDaily.Rows(i).Item("Evaporation")) Then
                            worksheet.Cells(tblDaily.Rows(i).Item("day") + 4, 11) = Math.Round(tblDaily.Rows(i).Item("Evaporation"), 1)
                        End If
                        If Not IsDBNull(tblDaily.Rows(i).Item("SunShine")) Then
                            ' Days whose sunshine rounds to 0.0 keep "-".
                            If ((Math.Round(tblDaily.Rows(i).Item("SunShine"), 1)) <> 0) Then
                                worksheet.Cells(tblDaily.Rows(i).Item("day") + 4, 12) = Math.Round(tblDaily.Rows(i).Item("SunShine"), 1)
                            End If
                        End If
                        If Not IsDBNull(tblDaily.Rows(i).Item("Humidity03")) Then
                            worksheet.Cells(tblDaily.Rows(i).Item("day") + 4, 13) = Math.Round(tblDaily.Rows(i).Item("Humidity03"))
                        End If
                        If Not IsDBNull(tblDaily.Rows(i).Item("Humidity09")) Then
                            worksheet.Cells(tblDaily.Rows(i).Item("day") + 4, 14) = Math.Round(tblDaily.Rows(i).Item("Humidity09"))
                        End If
                        If Not IsDBNull(tblDaily.Rows(i).Item("Humidity15")) Then
                            worksheet.Cells(tblDaily.Rows(i).Item("day") + 4, 15) = Math.Round(tblDaily.Rows(i).Item("Humidity15"))
                        End If
                        If Not IsDBNull(tblDaily.Rows(i).Item("SurfaceTempMin")) Then
                            worksheet.Cells(tblDaily.Rows(i).Item("day") + 4, 16) = Math.Round(tblDaily.Rows(i).Item("SurfaceTempMin"), 1)
                        End If
                        If Not IsDBNull(tblDaily.Rows(i).Item("SurfaceTempMax")) Then
                            worksheet.Cells(tblDaily.Rows(i).Item("day") + 4, 17) = Math.Round(tblDaily.Rows(i).Item("SurfaceTempMax"), 1)
                        End If

                    Next

                Catch ex As Exception
                End Try
                '(Sum,Average,Min,Max)

                worksheet.Cells(36, 1) = GetMsgByCode_Lang("_0133", GetRegKey("Software\Lordabex\AWS\Config", "language"))
                ' Rows 36, 37 and 38 hold sums, averages and minimum or maximum, following the
                ' formulas below.
                worksheet.Cells(37, 1) = GetMsgByCode_Lang("_0132", GetRegKey("Software\Lordabex\AWS\Config", "language"))
                worksheet.Cells(38, 1) = GetMsgByCode_Lang("_0134", GetRegKey("Software\Lordabex\AWS\Config", "language"))
                'Temperature
                worksheet.Range("B36").Formula = "=SUM(B5:B35)"
                ' Same pattern as in prints: each formula's result is read into res and replaced
                ' by a rounded value, or by "-" outside ±99999.
                Dim res As Single
                res = worksheet.Range("B36").Value

                If res > 99999 Or res < -99999 Then
                    worksheet.Range("B36").Value = "-"
                Else
                    worksheet.Range("B36").Value = Math.Round(res, 1)
                End If


                worksheet.Range("B37").Formula = "=AVERAGE(B5:B35)"
                res = worksheet.Range("B37").Value
                If res < -99999 Or res < -99999 Then
                    worksheet.Range("B37").Value = "-"
                Else
                    worksheet.Range("B37").Value = Math.Round(res, 1)
                End If


                worksheet.Range("B38").Formula = "=MIN(B5:B35)"
                res = worksheet.Range("B38").Value
                If res > 99999 Or res < -99999 Then
                    worksheet.Range("B38").Value = "-"
                Else
                    worksheet.Range("B38").Value = Math.Round(res, 1)
                End If
                worksheet.Range("C36").Formula = "=SUM(C5:C35)"
                res = worksheet.Range("C36").Value

                If res > 99999 Or res < -99999 Then
                    worksheet.Range("C36").Value = "-"
                Else
                    worksheet.Range("C36").Value = Math.Round(res, 1)
                End If
                worksheet.Range("C37").Formula = "=AVERAGE(C5:C35)"
                res = worksheet.Range("C37").Value

                If res > 99999 Or res < -99999 Then
                    worksheet.Range("C37").Value = "-"
                Else
                    worksheet.Range("C37").Value = Math.Round(res, 1)
                End If
                worksheet.Range("C38").Formula = "=MAX(C5:C35)"
                res = worksheet.Range("C38").Value

                If res > 99999 Or res < -99999 Then
                    worksheet.Range("C38").Value = "-"
                Else
                    worksheet.Range("C38").Value = Math.Round(res, 1)
                End If

                ' D36 and D38 are only shaded here, and no value is read. The daily-average column
                ' gets just its monthly average in D37.
                worksheet.Range("D36").Interior.ColorIndex = 15
                worksheet.Range("D37").Formula = "=AVERAGE(D5:D35)"
                res = worksheet.Range("D37").Value

                If res > 99999 Or res < -99999 Then
                    worksheet.Range("D37").Value = "-"
                Else
                    worksheet.Range("D37").Value = Math.Round(res, 1)
                End If
                worksheet.Range("D38").Interior.ColorIndex = 15

                'Humidity
                worksheet.Range("E36").Formula = "=SUM(E5:E35)"
                res = worksheet.Range("E36").Value

                If res > 99999 Or res < -99999 Then
                    worksheet.Range("E36").Value = "-"
                Else
                    worksheet.Range("E36").Value = Math.Round(res)
                End If
                worksheet.Range("E37").Formula = "=AVERAGE(E5:E35)"
                res = worksheet.Range("E37").Value

                If res > 99999 Or res < -99999 Then
                    worksheet.Range("E37").Value = "-"
                Else
                    worksheet.Range("E37").Value = Math.Round(res)
                End If
                worksheet.Range("E38").Formula = "=MIN(E5:E35)"
                res = worksheet.Range("E38").Value

                If res > 99999 Or res < -99999 Then
                    worksheet.Range("E38").Value = "-"
                Else
                    worksheet.Range("E38").Value = Math.Round(res)
                End If
                worksheet.Range("F36").Formula = "=SUM(F5:F35)"
                res = worksheet.Range("F36").Value

                If res > 99999 Or res < -99999 Then
                    worksheet.Range("F36").Value = "-"
                Else
                    worksheet.Range("F36").Value = Math.Round(res)
                End If
                worksheet.Range("F37").Formula = "=AVERAGE(F5:F35)"
                res = worksheet.Range("F37").Value

                If res > 99999 Or res < -99999 Then
                    worksheet.Range("F37").Value = "-"
                Else
                    worksheet.Range("F37").Value = Math.Round(res)
                End If
                worksheet.Range("F38").Formula = "=MAX(F5:F35)"
                res = worksheet.Range("F38").Value

                If res > 99999 Or res < -99999 Then
                    worksheet.Range("F38").Value = "-"
                Else
                    worksheet.Range("F38").Value = Math.Round(res)
                End If
                worksheet.Range("G36").Interior.ColorIndex = 15
                worksheet.Range("G37").Formula = "=AVERAGE(G5:G35)"
                res = worksheet.Range("G37").Value

                If res > 99999 Or res < -99999 Then
                    worksheet.Range("G37").Value = "-"
                Else
                    worksheet.Range("G37").Value = Math.Round(res)
                End If
                worksheet.Range("G38").Interior.ColorIndex = 15
                'Rain 
                worksheet.Range("H36").Formula = "=SUM(H5:H35)"
                res = worksheet.Range("H36").Value

                If res > 99999 Or res < -99999 Then
                    worksheet.Range("H36").Value = "-"
                Else
                    worksheet.Range("H36").Value = Math.Round(res, 1)
                End If
                'Wind
                Try
                    ' Unlike prints, the wind maximum here keeps one decimal. The daily speeds are
                    ' whole numbers, so the rounded value still equals res for the search.
                    worksheet.Range("I38").Formula = "=MAX(I5:I35)"
                    res = worksheet.Range("I38").Value

                    If res > 99999 Or res < -99999 Then
                        worksheet.Range("I38").Value = "-"
                    Else
                        worksheet.Range("I38").Value = Math.Round(res, 1)
                    End If
                    'DIR MAX should shows based on the WS Max 
                    Dim tempS, tempd As String
                    ' Copies into J38 the direction of the earliest day whose speed equals res,
                    ' skipping dash cells.
                    For k = 5 To 35


                        tempS = "I" & k
                        tempd = "J" & k
                        Try
                            If CStr(worksheet.Range(tempS).Value) <> "-" Then
                                If CSng(worksheet.Range(tempS).Value) = res Then
                                    worksheet.Range("J38").Value = worksheet.Range(tempd).Value
                                    Exit For
                                End If
                            End If
                        Catch ex As Exception

                        End Try
                    Next
                Catch ex As Exception

                End Try


                worksheet.Range("K36").Formula = "=sum(K5:K35)"
                res = worksheet.Range("K36").Value

                If res > 99999 Or res < -99999 Then
                    worksheet.Range("K36").Value = "-"
                Else
                    worksheet.Range("K36").Value = Math.Round(res, 1)
                End If

                ' The block fill comes before I38 and J38 are set back to palette colour 2, so
                ' those two result cells stay unshaded.
                worksheet.Range("H37", "L38").Interior.ColorIndex = 15
                worksheet.Range("I38").Interior.ColorIndex = 2
                worksheet.Range("J38").Interior.ColorIndex = 2
                worksheet.Range("I36").Interior.ColorIndex = 15
                worksheet.Range("J36").Interior.ColorIndex = 15

                'SunShine
                worksheet.Range("L36").Formula = "=SUM(L5:L35)"
                res = worksheet.Range("L36").Value

                If res > 99999 Or res < -99999 Then
                    worksheet.Range("L36").Value = "-"
                Else
                    worksheet.Range("L36").Value = Math.Round(res, 1)
                End If
                worksheet.Range("L37").Interior.ColorIndex = 15
                worksheet.Range("L38").Interior.ColorIndex = 15
                worksheet.Range("M36").Formula = "=SUM(M5:M35)"
                res = worksheet.Range("M36").Value

                If res > 99999 Or res < -99999 Then
                    worksheet.Range("M36").Value = "-"
                Else
                    worksheet.Range("M36").Value = Math.Round(res, 1)
                End If
                worksheet.Range("M37").Formula = "=AVERAGE(M5:M35)"
                res = worksheet.Range("M37").Value

                If res > 99999 Or res < -99999 Then
                    worksheet.Range("M37").Value = "-"
                Else
                    worksheet.Range("M37").Value = Math.Round(res)
                End If
                worksheet.Range("M38").Interior.ColorIndex = 15
                worksheet.Range("N36").Formula = "=SUM(N5:N35)"
                res = worksheet.Range("N36").Value

                If res > 99999 Or res < -99999 Then
                    worksheet.Range("N36").Value = "-"
                Else
                    worksheet.Range("N36").Value = Math.Round(res, 1)
                End If
                worksheet.Range("N37").Formula = "=AVERAGE(N5:N35)"
                res = worksheet.Range("N37").Value

                If res > 99999 Or res < -99999 Then
                    worksheet.Range("N37").Value = "-"
                Else
                    worksheet.Range("N37").Value = Math.Round(res)
                End If
                worksheet.Range("N38").Interior.ColorIndex = 15

                worksheet.Range("O36").Formula = "=SUM(O5:O35)"
                res = worksheet.Range("O36").Value

                If res > 99999 Or res < -99999 Then
                    worksheet.Range("O36").Value = "-"
                Else
                    worksheet.Range("O36").Value = Math.Round(res, 1)
                End If
                worksheet.Range("O37").Formula = "=AVERAGE(O5:O35)"
                res = worksheet.Range("O37").Value

                If res > 99999 Or res < -99999 Then
                    worksheet.Range("O37").Value = "-"
                Else
                    worksheet.Range("O37").Value = Math.Round(res)
                End If
                worksheet.Range("O38").Interior.ColorIndex = 15
                ' Surface temperature rows 36 and 37 are shaded. Only the minimum in P38 and the
                ' maximum in Q38 are filled.
                worksheet.Range("P38").Formula = "=MIN(P5:P35)"
                res = worksheet.Range("P38").Value

                If res > 99999 Or res < -99999 Then
                    worksheet.Range("P38").Value = "-"
                Else
                    worksheet.Range("P38").Value = Math.Round(res, 1)
                End If
                worksheet.Range("P37").Interior.ColorIndex = 15
                worksheet.Range("P36").Interior.ColorIndex = 15

                worksheet.Range("Q38").Formula = "=MAX(Q5:Q35)"
                res = worksheet.Range("Q38").Value

                If res > 99999 Or res < -99999 Then
                    worksheet.Range("Q38").Value = "-"
                Else
                    worksheet.Range("Q38").Value = Math.Round(res, 1)
                End If
                worksheet.Range("Q37").Interior.ColorIndex = 15
                worksheet.Range("Q36").Interior.ColorIndex = 15

                ' The finished sheet is left visible and active in Excel. This method does not
                ' close or quit Excel.
                xlappp.Visible = True
                worksheet.Activate()

            Catch ex As Exception
                MsgBox(GetMsgByCode_Lang("_0135", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information, GetMsgByCode_Lang("_0136", GetRegKey("Software\Lordabex\AWS\Config", "language")))
            End Try
            ' This runs even when the inner build failed, but not after the early exits for a
            ' missing Excel instance or worksheet.
            btnPrint.Enabled = True
            ProgressBar1.Visible = False
        Catch ex As Exception
            ' Reports errors from outside the sheet-build block, such as failures while setting up
            ' the workbook.
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Runs prints on a worker thread while keeping the form disabled. The Finally block re-enables
    ''' the form even when starting or joining the thread fails.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Try
            ' A new Thread object is needed on each click because a thread that has already run
            ' cannot be started again.
            Printthread = New Threading.Thread(AddressOf prints)
            ' Disabling the form stops a second report or print from starting while prints runs,
            ' since DoEvents below still handles input.
            Me.Enabled = False
            Printthread.Start()

            ' The loop holds the click handler until prints returns, that is, until the preview is
            ' closed, while the form keeps processing its messages.
            Do While Not Printthread.Join(50)
                ' Join(50) returns True once prints has finished. Each 50 ms timeout lets the form
                ' repaint, including the ProgressBar1 values that prints sets.
                System.Windows.Forms.Application.DoEvents()
            Loop
        Catch ex As Exception

        Finally
            ' The form is re-enabled only after the worker has ended, or after an exception.
            Me.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Sets the form caption, both button captions and both labels from the English resource set.
    ''' An exception stops the remaining assignments and is swallowed.
    ''' </summary>
    Private Sub setToEnglish()
        Try
            Me.Text = My.Resources.RsrcfrmMonthlyReportEng.Text
            btnReport.Text = My.Resources.RsrcfrmMonthlyReportEng.btnReport
            btnPrint.Text = My.Resources.RsrcfrmMonthlyReportEng.btnPrint
            Label1.Text = My.Resources.RsrcfrmMonthlyReportEng.Label1
            Label2.Text = My.Resources.RsrcfrmMonthlyReportEng.Label2
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Sets the same five captions from the Farsi resource set. As with English, any exception
    ''' leaves the remaining captions unchanged.
    ''' </summary>
    Private Sub setToFarsi()
        Try
            Me.Text = My.Resources.RsrcfrmMonthlyReportFarsi.Text
            btnReport.Text = My.Resources.RsrcfrmMonthlyReportFarsi.btnReport
            btnPrint.Text = My.Resources.RsrcfrmMonthlyReportFarsi.btnPrint
            Label1.Text = My.Resources.RsrcfrmMonthlyReportFarsi.Label1
            Label2.Text = My.Resources.RsrcfrmMonthlyReportFarsi.Label2
        Catch ex As Exception

        End Try
    End Sub
End Class
