' Turns one month of daily records into a formatted Excel workbook driven through COM interop,
' which is either left open for the user or sent to print preview and then closed. Both builders
' take the same path: read the month and year choices, start a hidden Excel, lay out headers and a
' dashed grid, query DatabaseLayer.tblDailyMonthlyReport_Shamsi, place each row by its day column,
' and then compute summaries with Excel formulas whose results replace them. btnReport_Click does
' all of this on the UI thread and then enables btnPrint, while btnPrint_Click hands the work to
' prints on a separate thread that touches controls only through Invoke. stWmocode selects the
' records, stProvince and stName go into the title, and the sheet's titles and headers are looked
' up by message code in the language stored in the registry. Option Compare Text makes every
' string comparison in the file ignore case, including the language test and the dash checks.
Option Compare Text
Imports System.Threading.Thread
''' <summary>
''' Builds a monthly report for the station in stWmocode as an Excel sheet. Days fill rows 5 to 35,
''' summaries fill rows 36 to 38, and the daily values go in columns B to Q. btnReport_Click shows
''' the sheet; btnPrint_Click builds the same sheet on a worker thread and opens the print preview.
''' </summary>
Public Class frmReportMonthlyshamsi

    Dim tblSensors_Main_Ref, tblSensors_Main_wind, tblSensors_Main_windD As DataTable
    Dim dt3 As DateTime
    Dim dt4 As DateTime
    Dim dt, dt2 As String
    ''' <summary>
    ''' Used by btnReport_Click. Each run assigns its own new sheet here, so it always refers to the
    ''' last sheet created there. prints keeps its sheet in a local of the same name.
    ''' </summary>
    Dim worksheet As Microsoft.Office.Interop.Excel._Worksheet
    ''' <summary>
    ''' Holds only the thread most recently started by btnPrint_Click. Each click assigns a new
    ''' Thread, so an earlier print still in its preview is no longer referenced here but keeps
    ''' running on its own. These are foreground threads by default, so the process stays alive
    ''' until every open preview is closed and its thread ends.
    ''' </summary>
    Dim Printthread As Threading.Thread
    Dim Stationlist As New List(Of String)
    Dim WMOCodelist As New List(Of String)

    ''' <summary>
    ''' Handles the form's Load event. It picks the default month and year, fits the form to the
    ''' screen and sets the control texts by the language value stored in the registry. Both report
    ''' builders read the choices made here until the user changes them.
    ''' </summary>
    Private Sub frmReportMonthly_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Index 0 matters because both builders derive the month number from SelectedIndex + 1 and
        ' never from the item text, so this default always means month 1, whatever the first
        ' item's wording is.
        cmbMonth.SelectedIndex = 0
        ' Index 2 is the third year in the Designer list, 1392.
        cmbYear.SelectedIndex = 2
        ' Keeps the form no larger than the primary screen's working area.
        Me.Width = Math.Min(Me.Width, Screen.PrimaryScreen.WorkingArea.Width)
        Me.Height = Math.Min(Me.Height, Screen.PrimaryScreen.WorkingArea.Height)
        Try
            ' Option Compare Text makes this comparison case-insensitive, so "english" also
            ' selects English. Any other value selects Farsi. If reading the key throws, neither
            ' method runs and the Designer texts stay.
            If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                ' setToEnglish and setToFarsi each catch their own errors, so a missing resource
                ' inside them never reaches the Catch below. Only an exception from GetRegKey or
                ' from the comparison itself ends up there.
                setToEnglish()
            Else
                setToFarsi()
            End If
        Catch ex As Exception
        End Try


    End Sub

    ''' <summary>
    ''' Maps an English month name to a two-digit month, such as "January" to "01" and "December" to
    ''' "12". Surrounding spaces are trimmed, and Option Compare Text makes the match ignore case.
    ''' Any other input returns "??".
    ''' </summary>
    Public Function GetMonth(ByVal dates As String) As String
        ' Trim strips leading and trailing spaces, so " March " returns "03". The tests then run
        ' in order and the first match returns. Because no two month names are equal, the order of
        ' the twelve tests does not change any result.
        Dim Mon As String = Trim(dates)
        If Mon = "January" Then Return "01"
        If Mon = "February" Then Return "02"
        If Mon = "March" Then Return "03"
        If Mon = "April" Then Return "04"
        If Mon = "May" Then Return "05"
        If Mon = "June" Then Return "06"
        If Mon = "July" Then Return "07"
        If Mon = "August" Then Return "08"
        If Mon = "September" Then Return "09"
        If Mon = "October" Then Return "10"
        If Mon = "November" Then Return "11"
        If Mon = "December" Then Return "12"
        ' Reached only when none of the twelve names matched, which includes an empty string or a
        ' digit such as "3". The result is always two characters long, so a caller cannot tell it
        ' apart from a real month by its length alone.
        Return "??"
    End Function

    ''' <summary>
    ''' Builds the same sheet as btnReport_Click and then opens Excel's print preview. The only
    ''' differences are a title row height of 80 and a B1:I1 title merge, instead of 100 and B1:L1.
    ''' Runs on Printthread, not on the UI thread.
    ''' </summary>
    Sub prints()
        ' These locals exist only for this run of prints. A second print started while an earlier
        ' preview is still open creates its own Excel instance, workbook and sheet, so two runs
        ' never share these objects.
        Dim _Application As Microsoft.Office.Interop.Excel.Application
        Dim _Workbook As Microsoft.Office.Interop.Excel._Workbook
        Dim _Workbooks As Microsoft.Office.Interop.Excel.Workbooks
        Dim _Worksheets As Microsoft.Office.Interop.Excel.Sheets

        ' Because of this shadowing, a print running on Printthread and a report built by
        ' btnReport_Click at the same moment write to different sheets. The class field keeps
        ' pointing at the report's sheet after a print.
        Dim worksheet As Microsoft.Office.Interop.Excel._Worksheet
        ' These three locals are assigned inside the lambda passed to Invoke. Invoke waits until
        ' the UI thread has run the lambda, so by the next statement they already hold the control
        ' values and can be used freely on this thread.
        Dim monthIndex As Integer
        Dim monthItem, yearItem As Object

        ' prints runs on Printthread, so it reads cmbMonth and cmbYear and sets ProgressBar1
        ' through Invoke on the UI thread.
        Me.Invoke(New MethodInvoker(Sub()
                                        ' SelectedIndex is -1 when nothing is selected, which
                                        ' would make the month 0 further down. In that case the
                                        ' title line throws first, because monthItem is then
                                        ' Nothing as well.
                                        monthIndex = cmbMonth.SelectedIndex
                                        monthItem = cmbMonth.SelectedItem
                                        yearItem = cmbYear.SelectedItem
                                        ' Only the minimum and the current value are reset here.
                                        ' Maximum and Visible are set later from the row count,
                                        ' after the query has run.
                                        ProgressBar1.Minimum = 0
                                        ProgressBar1.Value = 0
                                    End Sub))
        ' Start Excel and get Application object.
        Try
            Dim clsid As New Guid("00024500-0000-0000-C000-000000000046")
            ' Excel is created through COM from its ProgID rather than with New, then cast to the
            ' Interop Application type. Any failure here, not only a missing install, lands in the
            ' Catch and shows the install message.
            _Application = CType(CreateObject("Excel.Application"), Microsoft.Office.Interop.Excel.Application)
            If _Application Is Nothing Then
                MsgBox("ERROR: EXCEL couldn't be started!", MsgBoxStyle.OkOnly)
                ' ExitCode only records the process exit code. The application keeps running, and
                ' this Sub simply returns.
                System.Environment.ExitCode = 0
                Exit Sub
            End If
        Catch ex As System.Exception
            ' This runs on Printthread, so Exit Sub simply ends that thread. ProgressBar1 was only
            ' reset above and never shown, so nothing needs to be hidden.
            MsgBox("Please install Microsoft office excel.", MsgBoxStyle.Information)
            Exit Sub
        End Try


        ' Excel stays hidden while the sheet is filled and is shown only at the end.
        _Application.Visible = False

        ' Add Workbooks.
        _Workbooks = _Application.Workbooks
        ' xlWBATWorksheet creates a workbook with a single worksheet, which Item(1) then picks up.
        _Workbook = _Workbooks.Add(Microsoft.Office.Interop.Excel.XlWBATemplate.xlWBATWorksheet)
        _Worksheets = _Workbook.Worksheets
        ' Sheet indexes in Excel's object model start at 1, so Item(1) is the first sheet, and
        ' with xlWBATWorksheet it is the only one. The late-bound result is converted to
        ' _Worksheet on assignment.
        worksheet = _Worksheets.Item(1)

        If (worksheet Is Nothing) Then
            MsgBox("Can not create worksheet.", MsgBoxStyle.Exclamation) : Exit Sub
        End If
        ' Everything from formatting to the last summary cell runs inside this Try. An error
        ' anywhere in it jumps to the Catch that shows message _0135, and execution then still
        ' continues into the preview block below with whatever the sheet holds by then.
        Try
            ' Cells covers the whole sheet, so the title, the headers, the day numbers and every
            ' summary are centered without any per-range alignment.
            worksheet.Cells.HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignCenter
            ' XlHAlign.xlHAlignCenter has the same value as XlVAlign.xlVAlignCenter (-4108), so
            ' this still centers vertically even though the constant comes from the horizontal
            ' enum.
            worksheet.Cells.VerticalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignCenter
            ' Rows 3 and 4 hold the two header levels. The font is set on the whole block before
            ' any merging, and a merged area keeps its top-left cell's format, so every header
            ' shows in bold.
            worksheet.Range("A3", "Q4").Font.Bold = True
            ' B1 holds a three-line title joined with vbNewLine. This row height keeps all three
            ' lines visible, and the merge below spreads the title across B1:I1.
            worksheet.Range("B1", System.Reflection.Missing.Value).RowHeight = 80
            ' cmbMonth and cmbYear accept typed text, so SelectedItem can be Nothing. ToString
            ' then throws, and the outer Catch shows message _0135 instead of finishing the sheet.
            worksheet.Range("B1", System.Reflection.Missing.Value).Value = GetMsgByCode_Lang("_0138", GetRegKey("Software\Lordabex\AWS\Config", "language")) & vbNewLine & GetMsgByCode_Lang("_0142", GetRegKey("Software\Lordabex\AWS\Config", "language")) & stProvince & vbNewLine & GetMsgByCode_Lang("_0139", GetRegKey("Software\Lordabex\AWS\Config", "language")) & stName & GetMsgByCode_Lang("_0140", GetRegKey("Software\Lordabex\AWS\Config", "language")) & monthItem.ToString & GetMsgByCode_Lang("_0141", GetRegKey("Software\Lordabex\AWS\Config", "language")) & yearItem.ToString
            ' Several row-3 headers, such as those of columns H, L and M to Q, join two parts with
            ' vbNewLine, so row 3 is made taller than the default to give both parts room.
            worksheet.Range("B3", System.Reflection.Missing.Value).RowHeight = 40
            ' ColumnWidth set through one cell changes its whole column, so B3 here sizes all of
            ' column B, including the title row and the summary rows 36 to 38.
            worksheet.Range("B3", System.Reflection.Missing.Value).ColumnWidth = 5

            ' The columns are sized out of letter order. Only the last assignment to each column
            ' counts, so a repeated letter further down can change a width set earlier.
            worksheet.Range("I3", System.Reflection.Missing.Value).ColumnWidth = 5
            worksheet.Range("J3", System.Reflection.Missing.Value).ColumnWidth = 5
            worksheet.Range("C3", System.Reflection.Missing.Value).ColumnWidth = 5
            worksheet.Range("D3", System.Reflection.Missing.Value).ColumnWidth = 5
            worksheet.Range("E3", System.Reflection.Missing.Value).ColumnWidth = 5

            worksheet.Range("F3", System.Reflection.Missing.Value).ColumnWidth = 5
            worksheet.Range("G3", System.Reflection.Missing.Value).ColumnWidth = 5
            worksheet.Range("K3", System.Reflection.Missing.Value).ColumnWidth = 5

            ' Column H receives RainSum with two decimals and gets width 7 instead of 5. Column A,
            ' which holds the day numbers and the summary labels, gets the same width.
            worksheet.Range("H3", System.Reflection.Missing.Value).ColumnWidth = 7
            ' This second width for K3 overrides the 5 set above, so column K ends up 6 wide.
            worksheet.Range("K3", System.Reflection.Missing.Value).ColumnWidth = 6
            worksheet.Range("A3", System.Reflection.Missing.Value).ColumnWidth = 7

            ' Columns L to Q are all given width 5. They are set in reverse order, which makes no
            ' difference because each of these columns is assigned exactly once.
            worksheet.Range("Q3", System.Reflection.Missing.Value).ColumnWidth = 5
            worksheet.Range("P3", System.Reflection.Missing.Value).ColumnWidth = 5
            worksheet.Range("O3", System.Reflection.Missing.Value).ColumnWidth = 5
            worksheet.Range("N3", System.Reflection.Missing.Value).ColumnWidth = 5
            worksheet.Range("M3", System.Reflection.Missing.Value).ColumnWidth = 5
            worksheet.Range("L3", System.Reflection.Missing.Value).ColumnWidth = 5

            ' The title was written to B1, the top-left cell of this merged area, so the text
            ' survives the merge. C1 to I1 are still empty at this point, so no other content is
            ' lost.
            worksheet.Range("B1", "I1").MergeCells = True
            ' B3:D3 and E3:G3 become three-column group headers. Their row-4 subheaders reuse the
            ' same three message codes, _0126 to _0128. Columns B to D receive AirTemperatureMin,
            ' Max and Avg, and columns E to G receive HumidityMin, Max and Avg.
            worksheet.Range("B3", "D3").MergeCells = True
            worksheet.Range("E3", "G3").MergeCells = True
            ' Columns that hold one value per day, such as H and K to Q, merge rows 3 and 4 into
            ' one tall header instead of having a group header with subheaders.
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

            ' Each header calls GetRegKey again instead of reusing one reading, so every header
            ' follows the language value stored at the moment its line runs.
            worksheet.Cells(3, 1) = GetMsgByCode_Lang("_0143", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            ' Every daily cell starts as the text "-", so a day with no row, or with a null value,
            ' shows a dash. The summary formulas in rows 36 to 38 ignore text, so a dash never
            ' counts as zero. A day counts in AVERAGE only when a number was written for it.
            worksheet.Range("B5", "Q35").Value = "-"
            ' Group headers go into the top-left cells of their merged areas, B3, E3 and I3,
            ' because only those cells' values are shown once the areas are merged.
            worksheet.Cells(3, 2) = GetMsgByCode_Lang("_0121", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            worksheet.Cells(3, 5) = GetMsgByCode_Lang("_0122", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            ' The unit text is appended after the localized label, so "(mm)" appears the same in
            ' both languages.
            worksheet.Cells(3, 8) = GetMsgByCode_Lang("_0144", GetRegKey("Software\Lordabex\AWS\Config", "language")) & vbNewLine & "(mm) "
            worksheet.Cells(3, 9) = GetMsgByCode_Lang("_0124", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            worksheet.Cells(3, 11) = GetMsgByCode_Lang("_0125", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            ' Column L's header stacks two messages, _0145 and _0146, on separate lines.
            worksheet.Cells(3, 12) = GetMsgByCode_Lang("_0145", GetRegKey("Software\Lordabex\AWS\Config", "language")) & vbNewLine & GetMsgByCode_Lang("_0146", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            ' Columns M, N and O share message _0147 and differ only in the appended clock time,
            ' which is not localized. They receive Humidity03, Humidity09 and Humidity15 in that
            ' order.
            worksheet.Cells(3, 13) = GetMsgByCode_Lang("_0147", GetRegKey("Software\Lordabex\AWS\Config", "language")) & vbNewLine & " 03:00"
            worksheet.Cells(3, 14) = GetMsgByCode_Lang("_0147", GetRegKey("Software\Lordabex\AWS\Config", "language")) & vbNewLine & " 09:00"
            worksheet.Cells(3, 15) = GetMsgByCode_Lang("_0147", GetRegKey("Software\Lordabex\AWS\Config", "language")) & vbNewLine & " 15:00"
            ' Columns P and Q append "C" under the _0148 and _0149 labels. They receive
            ' SurfaceTempMin and SurfaceTempMax.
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


            ' Day numbers 1 to 31 are written for every month, including 29- and 30-day months.
            ' Rows past the month's length keep their dashes.
            For i As Integer = 1 To 31
                worksheet.Cells(i + 4, 1) = i
            Next
            ' Dashed lines inside A3:Q38, then a thick double frame around the whole table,
            ' including the summary rows.
            worksheet.Range("A3", "Q38").Cells.Borders.LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlDash
            ' BorderAround runs after the inner dashed lines, so its thick double edge replaces
            ' the dashes along the table's outline while every inner line stays dashed.
            worksheet.Range("A3", "Q38").Cells.BorderAround(Microsoft.Office.Interop.Excel.XlLineStyle.xlDouble, Microsoft.Office.Interop.Excel.XlBorderWeight.xlThick, Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic)

            ' The month number comes from the item position. cmbMonth lists the twelve months in
            ' calendar order, so index 0 becomes month 1 and index 11 becomes month 12.
            Dim mont As Integer = monthIndex + 1
            ' yearItem is cmbYear's SelectedItem, an Object holding a string such as "1392", and it
            ' is converted to Integer implicitly.
            Dim year As Integer = yearItem
            ' This inner Try wraps both the query and the day loop. If the query itself throws,
            ' the empty Catch skips straight to the summary rows, so the sheet is still completed,
            ' just without any day values.
            Try
                ' A new table is created for each run, and tblDailyMonthlyReport_Shamsi fills it
                ' in place. The loop reads the columns by name, so a missing column makes the
                ' indexer throw at the first row, and the sheet keeps all its dashes.
                Dim t As New DataTable
                ' The records are selected by stWmocode, which this form never assigns, together
                ' with the month and year read through Invoke above.
                DatabaseLayer.tblDailyMonthlyReport_Shamsi(t, stWmocode, mont, year)

                ' With no rows this sets Maximum to -1, which ProgressBar rejects with
                ' ArgumentOutOfRangeException. The inner Catch then skips the loop, and the sheet
                ' keeps only dashes. Because Visible is set after Maximum, the bar stays hidden in
                ' that case.
                Me.Invoke(New MethodInvoker(Sub() ProgressBar1.Maximum = t.Rows.Count - 1))
                Me.Invoke(New MethodInvoker(Sub() ProgressBar1.Visible = True))

                ' An exception in any row, except inside the inner Try for column J, ends the
                ' whole loop, not just that row. Later days keep their dashes, and the summary
                ' rows are still built from what was already written.
                For i As Integer = 0 To t.Rows.Count - 1

                    ' Each row costs one synchronous call to the UI thread. Value i runs from 0 to
                    ' Count - 1, which stays inside the Maximum set above.
                    Me.Invoke(New MethodInvoker(Sub() ProgressBar1.Value = i))

                    ' A null value is skipped, so the cell keeps its "-".
                    If Not IsDBNull(t.Rows(i)("AirTemperatureMin")) Then
                        ' Each day goes to row day + 4, so days 1 to 31 fill rows 5 to 35; day 12,
                        ' for example, lands in row 16. A day value outside 1 to 31 would write
                        ' outside that block.
                        worksheet.Cells(t.Rows(i)("day") + 4, 2) = Math.Round(t.Rows(i)("AirTemperatureMin"), 1)
                    End If

                    ' Rows are placed by their day column, not by their position in the table, so
                    ' row order does not matter. If two rows share a day, the later row overwrites
                    ' the earlier one in every column where its own value is not null.
                    If Not IsDBNull(t.Rows(i)("AirTemperatureMax")) Then
                        worksheet.Cells(t.Rows(i)("day") + 4, 3) = Math.Round(t.Rows(i)("AirTemperatureMax"), 1)
                    End If

                    If Not IsDBNull(t.Rows(i)("AirTemperatureAvg")) Then
                        worksheet.Cells(t.Rows(i)("day") + 4, 4) = Math.Round(t.Rows(i)("AirTemperatureAvg"), 1)
                    End If

                    If Not IsDBNull(t.Rows(i)("HumidityMin")) Then
                        ' Humidities are rounded to whole numbers with Math.Round's default
                        ' banker's rounding, so 64.5 gives 64 and 65.5 gives 66.
                        worksheet.Cells(t.Rows(i)("day") + 4, 5) = Math.Round(t.Rows(i)("HumidityMin"))
                    End If

                    If Not IsDBNull(t.Rows(i)("HumidityMax")) Then
                        worksheet.Cells(t.Rows(i)("day") + 4, 6) = Math.Round(t.Rows(i)("HumidityMax"))
                    End If

                    If Not IsDBNull(t.Rows(i)("HumidityAvg")) Then
                        worksheet.Cells(t.Rows(i)("day") + 4, 7) = Math.Round(t.Rows(i)("HumidityAvg"))
                    End If
                    If Not IsDBNull(t.Rows(i)("RainSum")) Then
                        ' Rain keeps two decimals, while temperatures keep one and humidities are
                        ' whole numbers.
                        worksheet.Cells(t.Rows(i)("day") + 4, 8) = Math.Round(t.Rows(i)("RainSum"), 2)
                    End If

                    If Not IsDBNull(t.Rows(i)("WSMax")) Then
                        worksheet.Cells(t.Rows(i)("day") + 4, 9) = Math.Round(t.Rows(i)("WSMax"))
                    End If
                    Try
                        Dim value As Single
                        ' The day's WSMax is converted to Single for this call. When WSMax is
                        ' DBNull that conversion throws, the empty Catch swallows it, and column J
                        ' for that day stays "-".
                        value = DatabaseLayer.tblDaily_GetWDMAX_MonthlyShamsi(stWmocode, mont, CType(t.Rows(i)("WSMax"), Single), t.Rows(i)("day"))


                        If IsDBNull(value) Then
                        Else
                            ' Rounds to the nearest multiple of 10 using Math.Round's default
                            ' banker's rounding. So 234 gives 230 and 236 gives 240, while 235 and
                            ' 245 both give 240.
                            worksheet.Cells(t.Rows(i)("day") + 4, 10) = Math.Round(value / 10) * 10
                        End If

                    Catch ex As Exception

                    End Try

                    ' Evaporation keeps one decimal. Column K's only summary is the SUM in K36;
                    ' K37 and K38 are shaded by the H37:L38 fill.
                    If Not IsDBNull(t.Rows(i)("Evaporation")) Then
                        worksheet.Cells(t.Rows(i)("day") + 4, 11) = Math.Round(t.Rows(i)("Evaporation"), 1)
                    End If

                    If Not IsDBNull(t.Rows(i)("SunShine")) Then
                        ' A sunshine value that rounds to 0.0 is not written, so the day shows "-"
                        ' rather than 0. For example, 0.04 rounds to 0.0 and leaves the dash.
                        If Math.Round(t.Rows(i)("SunShine"), 1) <> 0 Then
                            worksheet.Cells(t.Rows(i)("day") + 4, 12) = Math.Round(t.Rows(i)("SunShine"), 1)
                        End If
                    End If

                    ' Humidity03, Humidity09 and Humidity15 fill columns M, N and O, matching the
                    ' 03:00, 09:00 and 15:00 texts in their headers. Each value is rounded to a
                    ' whole number.
                    If Not IsDBNull(t.Rows(i)("Humidity03")) Then
                        worksheet.Cells(t.Rows(i)("day") + 4, 13) = Math.Round(t.Rows(i)("Humidity03"))
                    End If
                    If Not IsDBNull(t.Rows(i)("Humidity09")) Then
                        worksheet.Cells(t.Rows(i)("day") + 4, 14) = Math.Round(t.Rows(i)("Humidity09"))
                    End If

                    If Not IsDBNull(t.Rows(i)("Humidity15")) Then
                        worksheet.Cells(t.Rows(i)("day") + 4, 15) = Math.Round(t.Rows(i)("Humidity15"))
                    End If

                    ' SurfaceTempMin and SurfaceTempMax keep one decimal. Column P's only summary
                    ' is a MIN in P38, and column Q's only summary is a MAX in Q38.
                    If Not IsDBNull(t.Rows(i)("SurfaceTempMin")) Then
                        worksheet.Cells(t.Rows(i)("day") + 4, 16) = Math.Round(t.Rows(i)("SurfaceTempMin"), 1)
                    End If

                    If Not IsDBNull(t.Rows(i)("SurfaceTempMax")) Then
                        worksheet.Cells(t.Rows(i)("day") + 4, 17) = Math.Round(t.Rows(i)("SurfaceTempMax"), 1)
                    End If

                Next

            Catch ex As Exception
            End Try

            ' Row 36 holds SUM, row 37 AVERAGE and row 38 MIN or MAX, but not every column has all
            ' three. Wherever a column lacks one, that cell is shaded with ColorIndex 15 and left
            ' without a value. The labels are written whether or not the day loop succeeded.
            worksheet.Cells(36, 1) = GetMsgByCode_Lang("_0133", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            worksheet.Cells(37, 1) = GetMsgByCode_Lang("_0132", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            worksheet.Cells(38, 1) = GetMsgByCode_Lang("_0134", GetRegKey("Software\Lordabex\AWS\Config", "language"))


            worksheet.Range("B36", System.Reflection.Missing.Value).Formula = "=SUM(B5:B35)"
            ' q is a Single. A SUM of 215.3 becomes roughly 215.300003 once stored in a Single,
            ' and the Math.Round below turns it back into 215.3 before it is written.
            Dim q As Single
            ' Setting Formula makes Excel compute it at once when calculation is automatic, so
            ' Value returns the result. Writing the rounded number back then replaces the formula,
            ' so this total does not change if a day cell is edited later.
            q = worksheet.Range("B36", System.Reflection.Missing.Value).Value
            ' The daily cells that still hold "-" are text, and SUM, AVERAGE, MIN and MAX skip
            ' text. When a whole column is "-", AVERAGE gives #DIV/0!. Interop returns an error
            ' cell as a large negative integer code, so this bound writes "-" in its place. SUM,
            ' MIN and MAX of an all-text column give 0, which passes the bound and is written as
            ' 0.
            If q > 99999 Or q < -99999 Then
                worksheet.Range("B36", System.Reflection.Missing.Value).Value = "-"
            Else
                ' Temperature summaries in columns B, C and D keep one decimal, like the daily
                ' values they come from. Humidity summaries in columns E to G are rounded to whole
                ' numbers.
                worksheet.Range("B36", System.Reflection.Missing.Value).Value = Math.Round(q, 1)
            End If

            ' AVERAGE divides only by the numeric days. For example, 10, 12 and 14 with every
            ' other day "-" gives 12, not 36 divided by 31.
            worksheet.Range("B37", System.Reflection.Missing.Value).Formula = "=AVERAGE(B5:B35)"
            q = worksheet.Range("B37", System.Reflection.Missing.Value).Value
            If q > 99999 Or q < -99999 Then
                worksheet.Range("B37", System.Reflection.Missing.Value).Value = "-"
            Else
                worksheet.Range("B37", System.Reflection.Missing.Value).Value = Math.Round(q, 1)
            End If
            ' B38 uses MIN while C38 uses MAX, which pairs the lowest daily minimum with the
            ' highest daily maximum. E38 and F38 repeat that pairing for humidity.
            worksheet.Range("B38", System.Reflection.Missing.Value).Formula = "=MIN(B5:B35)"
            q = worksheet.Range("B38", System.Reflection.Missing.Value).Value
            If q > 99999 Or q < -99999 Then
                worksheet.Range("B38", System.Reflection.Missing.Value).Value = "-"
            Else
                worksheet.Range("B38", System.Reflection.Missing.Value).Value = Math.Round(q, 1)
            End If
            worksheet.Range("C36", System.Reflection.Missing.Value).Formula = "=SUM(C5:C35)"

            q = worksheet.Range("C36", System.Reflection.Missing.Value).Value
            If q > 99999 Or q < -99999 Then
                worksheet.Range("C36", System.Reflection.Missing.Value).Value = "-"
            Else
                worksheet.Range("C36", System.Reflection.Missing.Value).Value = Math.Round(q, 1)
            End If

            worksheet.Range("C37", System.Reflection.Missing.Value).Formula = "=AVERAGE(C5:C35)"
            q = worksheet.Range("C37", System.Reflection.Missing.Value).Value
            If q > 99999 Or q < -99999 Then
                worksheet.Range("C37", System.Reflection.Missing.Value).Value = "-"
            Else
                worksheet.Range("C37", System.Reflection.Missing.Value).Value = Math.Round(q, 1)
            End If

            worksheet.Range("C38", System.Reflection.Missing.Value).Formula = "=MAX(C5:C35)"
            q = worksheet.Range("C38", System.Reflection.Missing.Value).Value
            If q > 99999 Or q < -99999 Then
                worksheet.Range("C38", System.Reflection.Missing.Value).Value = "-"
            Else
                worksheet.Range("C38", System.Reflection.Missing.Value).Value = Math.Round(q, 1)
            End If


            ' D36 gets no formula here. Reading an empty cell gives Nothing, which converts to 0
            ' in q, and the Is Nothing test then leaves the cell empty instead of writing 0.
            worksheet.Range("D36", System.Reflection.Missing.Value).Interior.ColorIndex = 15
            q = worksheet.Range("D36", System.Reflection.Missing.Value).Value
            If worksheet.Range("D36", System.Reflection.Missing.Value).Value Is Nothing Then
            ElseIf q > 99999 Or q < -99999 Then
                worksheet.Range("D36", System.Reflection.Missing.Value).Value = "-"
            Else
                worksheet.Range("D36", System.Reflection.Missing.Value).Value = Math.Round(q, 1)
            End If

            ' D37 is column D's only computed summary; D36 and D38 are shaded.
            worksheet.Range("D37", System.Reflection.Missing.Value).Formula = "=AVERAGE(D5:D35)"
            q = worksheet.Range("D37", System.Reflection.Missing.Value).Value
            If q > 99999 Or q < -99999 Then
                worksheet.Range("D37", System.Reflection.Missing.Value).Value = "-"
            Else
                worksheet.Range("D37", System.Reflection.Missing.Value).Value = Math.Round(q, 1)
            End If

            worksheet.Range("D38", System.Reflection.Missing.Value).Interior.ColorIndex = 15
            q = worksheet.Range("D38", System.Reflection.Missing.Value).Value
            If worksheet.Range("D38", System.Reflection.Missing.Value).Value Is Nothing Then
            ElseIf q > 99999 Or q < -99999 Then
                worksheet.Range("D38", System.Reflection.Missing.Value).Value = "-"
            Else
                worksheet.Range("D38", System.Reflection.Missing.Value).Value = Math.Round(q, 1)
            End If

            ' The SUM of column E is rounded to a whole number. Each daily value is already whole,
            ' so this rounding only removes the noise that the Single in q adds.
            worksheet.Range("E36", System.Reflection.Missing.Value).Formula = "=SUM(E5:E35)"
            q = worksheet.Range("E36", System.Reflection.Missing.Value).Value
            If q > 99999 Or q < -99999 Then
                worksheet.Range("E36", System.Reflection.Missing.Value).Value = "-"
            Else
                worksheet.Range("E36", System.Reflection.Missing.Value).Value = Math.Round(q)
            End If

            worksheet.Range("E37", System.Reflection.Missing.Value).Formula = "=AVERAGE(E5:E35)"
            q = worksheet.Range("E37", System.Reflection.Missing.Value).Value
            If q > 99999 Or q < -99999 Then
                worksheet.Range("E37", System.Reflection.Missing.Value).Value = "-"
            Else
                worksheet.Range("E37", System.Reflection.Missing.Value).Value = Math.Round(q)
            End If

            worksheet.Range("E38", System.Reflection.Missing.Value).Formula = "=MIN(E5:E35)"
            q = worksheet.Range("E38", System.Reflection.Missing.Value).Value
            If q > 99999 Or q < -99999 Then
                worksheet.Range("E38", System.Reflection.Missing.Value).Value = "-"
            Else
                worksheet.Range("E38", System.Reflection.Missing.Value).Value = Math.Round(q)
            End If

            worksheet.Range("F36", System.Reflection.Missing.Value).Formula = "=SUM(F5:F35)"
            q = worksheet.Range("F36", System.Reflection.Missing.Value).Value
            If q > 99999 Or q < -99999 Then
                worksheet.Range("F36", System.Reflection.Missing.Value).Value = "-"
            Else
                worksheet.Range("F36", System.Reflection.Missing.Value).Value = Math.Round(q)
            End If

            worksheet.Range("F37", System.Reflection.Missing.Value).Formula = "=AVERAGE(F5:F35)"
            q = worksheet.Range("F37", System.Reflection.Missing.Value).Value
            If q > 99999 Or q < -99999 Then
                worksheet.Range("F37", System.Reflection.Missing.Value).Value = "-"
            Else
                worksheet.Range("F37", System.Reflection.Missing.Value).Value = Math.Round(q)
            End If

            worksheet.Range("F38", System.Reflection.Missing.Value).Formula = "=MAX(F5:F35)"
            q = worksheet.Range("F38", System.Reflection.Missing.Value).Value
            If q > 99999 Or q < -99999 Then
                worksheet.Range("F38", System.Reflection.Missing.Value).Value = "-"
            Else
                worksheet.Range("F38", System.Reflection.Missing.Value).Value = Math.Round(q)
            End If

            ' Column G has only an AVERAGE, in G37. G36 here and G38 below are shaded and stay
            ' empty.
            worksheet.Range("G36", System.Reflection.Missing.Value).Interior.ColorIndex = 15

            worksheet.Range("G37", System.Reflection.Missing.Value).Formula = "=AVERAGE(G5:G35)"
            q = worksheet.Range("G37", System.Reflection.Missing.Value).Value
            If q > 99999 Or q < -99999 Then
                worksheet.Range("G37", System.Reflection.Missing.Value).Value = "-"
            Else
                worksheet.Range("G37", System.Reflection.Missing.Value).Value = Math.Round(q)
            End If

            worksheet.Range("G38", System.Reflection.Missing.Value).Interior.ColorIndex = 15

            ' H36 is the month's RainSum total, rounded to one decimal even though the days keep
            ' two. For example, 0.25 + 1.37 gives 1.62, which is written as 1.6. H37 and H38 are
            ' shaded by the block fill further down.
            worksheet.Range("H36", System.Reflection.Missing.Value).Formula = "=SUM(H5:H35)"
            q = worksheet.Range("H36", System.Reflection.Missing.Value).Value
            If q > 99999 Or q < -99999 Then
                worksheet.Range("H36", System.Reflection.Missing.Value).Value = "-"
            Else
                worksheet.Range("H36", System.Reflection.Missing.Value).Value = Math.Round(q, 1)
            End If

            ' This Try covers both the I38 maximum and the J38 copy. An error in either one leaves
            ' J38 as it is at that moment, and execution moves on to column K.
            Try
                ' I38 is the highest rounded WSMax of the month.
                worksheet.Range("I38", System.Reflection.Missing.Value).Formula = "=MAX(I5:I35)"
                q = worksheet.Range("I38", System.Reflection.Missing.Value).Value
                If q > 99999 Or q < -99999 Then
                    worksheet.Range("I38", System.Reflection.Missing.Value).Value = "-"
                Else
                    worksheet.Range("I38", System.Reflection.Missing.Value).Value = Math.Round(q)
                End If
                For t As Integer = 5 To 35
                    Dim refI, refJ As String
                    refI = "I" & t
                    refJ = "J" & t
                    Try
                        If CStr(worksheet.Range(refI, System.Reflection.Missing.Value).Value) <> "-" Then
                            If CSng(worksheet.Range(refI, System.Reflection.Missing.Value).Value) = q Then
                                ' The value is copied as it stands. If that day's J cell still
                                ' holds "-" because its lookup failed, J38 shows the dash.
                                worksheet.Range("J38", System.Reflection.Missing.Value).Value = worksheet.Range(refJ, System.Reflection.Missing.Value).Value
                                Exit For
                            End If
                        End If
                    Catch ex As Exception
                    End Try
                Next

            Catch ex As Exception
            End Try

            ' Excel accepts the lowercase function name and stores it in upper case, so this
            ' behaves like the other SUM formulas.
            worksheet.Range("K36", System.Reflection.Missing.Value).Formula = "=sum(K5:K35)"
            q = worksheet.Range("K36", System.Reflection.Missing.Value).Value
            If q > 99999 Or q < -99999 Then
                worksheet.Range("K36", System.Reflection.Missing.Value).Value = "-"
            Else
                worksheet.Range("K36", System.Reflection.Missing.Value).Value = Math.Round(q, 1)
            End If

            ' Shades H37:L38 first, then the next two lines set I38 and J38 back to ColorIndex 2.
            ' That order must stay, or the wind maximum cells end up shaded.
            worksheet.Range("H37", "L38").Interior.ColorIndex = 15
            worksheet.Range("I38", System.Reflection.Missing.Value).Interior.ColorIndex = 2
            worksheet.Range("J38", System.Reflection.Missing.Value).Interior.ColorIndex = 2
            worksheet.Range("I36", System.Reflection.Missing.Value).Interior.ColorIndex = 15
            worksheet.Range("J36", System.Reflection.Missing.Value).Interior.ColorIndex = 15

            ' L36 totals the SunShine column. Days left as dashes because they rounded to 0.0
            ' would have added nothing to the total anyway, so the sum is the same as if zeros had
            ' been written.
            worksheet.Range("L36", System.Reflection.Missing.Value).Formula = "=SUM(L5:L35)"
            q = worksheet.Range("L36", System.Reflection.Missing.Value).Value
            If q > 99999 Or q < -99999 Then
                worksheet.Range("L36", System.Reflection.Missing.Value).Value = "-"
            Else
                worksheet.Range("L36", System.Reflection.Missing.Value).Value = Math.Round(q, 1)
            End If
            worksheet.Range("L37", System.Reflection.Missing.Value).Interior.ColorIndex = 15
            worksheet.Range("L38", System.Reflection.Missing.Value).Interior.ColorIndex = 15

            ' Columns M, N and O each get a SUM with one decimal and an AVERAGE rounded to a whole
            ' number. Their row-38 cells are shaded.
            worksheet.Range("M36", System.Reflection.Missing.Value).Formula = "=SUM(M5:M35)"
            q = worksheet.Range("M36", System.Reflection.Missing.Value).Value
            If q > 99999 Or q < -99999 Then
                worksheet.Range("M36", System.Reflection.Missing.Value).Value = "-"
            Else
                worksheet.Range("M36", System.Reflection.Missing.Value).Value = Math.Round(q, 1)
            End If
            worksheet.Range("M37", System.Reflection.Missing.Value).Formula = "=AVERAGE(M5:M35)"
            q = worksheet.Range("M37", System.Reflection.Missing.Value).Value
            If q > 99999 Or q < -99999 Then
                worksheet.Range("M37", System.Reflection.Missing.Value).Value = "-"
            Else
                worksheet.Range("M37", System.Reflection.Missing.Value).Value = Math.Round(q)
            End If

            worksheet.Range("M38", System.Reflection.Missing.Value).Interior.ColorIndex = 15
            worksheet.Range("N36", System.Reflection.Missing.Value).Formula = "=SUM(N5:N35)"
            q = worksheet.Range("N36", System.Reflection.Missing.Value).Value
            If q > 99999 Or q < -99999 Then
                worksheet.Range("N36", System.Reflection.Missing.Value).Value = "-"
            Else
                worksheet.Range("N36", System.Reflection.Missing.Value).Value = Math.Round(q, 1)
            End If

            worksheet.Range("N37", System.Reflection.Missing.Value).Formula = "=AVERAGE(N5:N35)"
            q = worksheet.Range("N37", System.Reflection.Missing.Value).Value
            If q > 99999 Or q < -99999 Then
                worksheet.Range("N37", System.Reflection.Missing.Value).Value = "-"
            Else
                worksheet.Range("N37", System.Reflection.Missing.Value).Value = Math.Round(q)
            End If


            worksheet.Range("N38", System.Reflection.Missing.Value).Interior.ColorIndex = 15
            worksheet.Range("O36", System.Reflection.Missing.Value).Formula = "=SUM(O5:O35)"
            q = worksheet.Range("O36", System.Reflection.Missing.Value).Value
            If q > 99999 Or q < -99999 Then
                worksheet.Range("O36", System.Reflection.Missing.Value).Value = "-"
            Else
                worksheet.Range("O36", System.Reflection.Missing.Value).Value = Math.Round(q, 1)
            End If
            worksheet.Range("O37", System.Reflection.Missing.Value).Formula = "=AVERAGE(O5:O35)"
            q = worksheet.Range("O37", System.Reflection.Missing.Value).Value
            If q > 99999 Or q < -99999 Then
                worksheet.Range("O37", System.Reflection.Missing.Value).Value = "-"
            Else
                worksheet.Range("O37", System.Reflection.Missing.Value).Value = Math.Round(q)
            End If


            worksheet.Range("O38", System.Reflection.Missing.Value).Interior.ColorIndex = 15
            ' P38 is the lowest SurfaceTempMin of the month, and Q38 below is the highest
            ' SurfaceTempMax. Rows 36 and 37 of both columns are shaded.
            worksheet.Range("P38", System.Reflection.Missing.Value).Formula = "=MIN(P5:P35)"
            q = worksheet.Range("P38", System.Reflection.Missing.Value).Value
            If q > 99999 Or q < -99999 Then
                worksheet.Range("P38", System.Reflection.Missing.Value).Value = "-"
            Else
                worksheet.Range("P38", System.Reflection.Missing.Value).Value = Math.Round(q, 1)
            End If


            worksheet.Range("P37", System.Reflection.Missing.Value).Interior.ColorIndex = 15
            worksheet.Range("P36", System.Reflection.Missing.Value).Interior.ColorIndex = 15
            worksheet.Range("Q38", System.Reflection.Missing.Value).Formula = "=MAX(Q5:Q35)"
            q = worksheet.Range("Q38", System.Reflection.Missing.Value).Value
            If q > 99999 Or q < -99999 Then
                worksheet.Range("Q38", System.Reflection.Missing.Value).Value = "-"
            Else
                worksheet.Range("Q38", System.Reflection.Missing.Value).Value = Math.Round(q, 1)
            End If
            worksheet.Range("Q37", System.Reflection.Missing.Value).Interior.ColorIndex = 15
            worksheet.Range("Q36", System.Reflection.Missing.Value).Interior.ColorIndex = 15

            ' If an error skipped this line, the Visible = True at the start of the next block
            ' still shows Excel before the preview opens.
            _Application.Visible = True
            worksheet.Activate()
        Catch ex As Exception
            MsgBox(GetMsgByCode_Lang("_0135", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information, GetMsgByCode_Lang("_0136", GetRegKey("Software\Lordabex\AWS\Config", "language")))
        End Try

        Try

            ' PrintPreview waits until the user closes the preview. After that, the workbook is
            ' closed without saving and Excel quits.
            _Application.Visible = True
            ' PrintPreview is called from Printthread, so only that thread waits while the preview
            ' is open, and the form itself keeps responding.
            worksheet.PrintPreview()
            _Application.Visible = False
            _Workbook.Close(False)
            _Application.Quit()

        Catch ex As Exception
        End Try
        ' Invoke throws when the form's handle no longer exists, for example if the form was
        ' closed while the preview was open. The empty Catch lets the thread end quietly in that
        ' case.
        Try
            Me.Invoke(New MethodInvoker(Sub() ProgressBar1.Visible = False))
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Each click starts a new Excel instance and workbook, fills the sheet and leaves Excel
    ''' visible for the user.
    ''' </summary>
    Private Sub btnReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReport.Click
        ' Unlike prints, this handler never closes the workbook or quits Excel. The instance it
        ' starts stays open for the user after the sheet is finished.
        Dim _Application As Microsoft.Office.Interop.Excel.Application
        Dim _Workbook As Microsoft.Office.Interop.Excel._Workbook
        Dim _Workbooks As Microsoft.Office.Interop.Excel.Workbooks
        Dim _Worksheets As Microsoft.Office.Interop.Excel.Sheets

        Try
            ' This handler runs entirely on the UI thread, so ProgressBar1 and the combos are used
            ' directly. The form handles no other input until the sheet is finished.
            ProgressBar1.Minimum = 0
            ProgressBar1.Value = 0
            ' Start Excel and get Application object.
            Try
                Dim clsid As New Guid("00024500-0000-0000-C000-000000000046")
                _Application = CType(CreateObject("Excel.Application"), Microsoft.Office.Interop.Excel.Application)
                If _Application Is Nothing Then
                    MsgBox("ERROR: EXCEL couldn't be started!", MsgBoxStyle.OkOnly)
                    System.Environment.ExitCode = 0
                    Exit Sub
                End If
            Catch ex As System.Exception
                MsgBox("Please install Microsoft office excel.", MsgBoxStyle.Information)
                Exit Sub
            End Try


            ' Add Workbooks.
            _Workbooks = _Application.Workbooks
            ' This is the same single-sheet workbook as in prints, but its sheet is stored in the
            ' class field worksheet, which still refers to it after the handler returns.
            _Workbook = _Workbooks.Add(Microsoft.Office.Interop.Excel.XlWBATemplate.xlWBATWorksheet)
            _Worksheets = _Workbook.Worksheets
            worksheet = _Worksheets.Item(1)

            If (worksheet Is Nothing) Then
                MsgBox("Can not create worksheet.", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            ' Excel is hidden only after the workbook has been added, whereas prints hides it
            ' before adding the workbook.
            _Application.Visible = False
            Try
                worksheet.Cells.HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignCenter
                worksheet.Cells.VerticalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignCenter
                worksheet.Range("A3", "Q4").Font.Bold = True
                worksheet.Range("B1", System.Reflection.Missing.Value).RowHeight = 100
                ' The combos are read directly here because this handler runs on the UI thread. A
                ' Nothing SelectedItem in either combo throws at this line, and the sheet stops
                ' with message _0135.
                worksheet.Range("B1", System.Reflection.Missing.Value).Value = GetMsgByCode_Lang("_0138", GetRegKey("Software\Lordabex\AWS\Config", "language")) & vbNewLine & GetMsgByCode_Lang("_0142", GetRegKey("Software\Lordabex\AWS\Config", "language")) & stProvince & vbNewLine & GetMsgByCode_Lang("_0139", GetRegKey("Software\Lordabex\AWS\Config", "language")) & stName & GetMsgByCode_Lang("_0140", GetRegKey("Software\Lordabex\AWS\Config", "language")) & cmbMonth.SelectedItem.ToString & GetMsgByCode_Lang("_0141", GetRegKey("Software\Lordabex\AWS\Config", "language")) & cmbYear.SelectedItem.ToString
                worksheet.Range("B3", System.Reflection.Missing.Value).RowHeight = 40
                worksheet.Range("B3", System.Reflection.Missing.Value).ColumnWidth = 5

                worksheet.Range("I3", System.Reflection.Missing.Value).ColumnWidth = 5
                worksheet.Range("J3", System.Reflection.Missing.Value).ColumnWidth = 5
                worksheet.Range("C3", System.Reflection.Missing.Value).ColumnWidth = 5
                worksheet.Range("D3", System.Reflection.Missing.Value).ColumnWidth = 5
                worksheet.Range("E3", System.Reflection.Missing.Value).ColumnWidth = 5

                worksheet.Range("F3", System.Reflection.Missing.Value).ColumnWidth = 5
                worksheet.Range("G3", System.Reflection.Missing.Value).ColumnWidth = 5
                worksheet.Range("K3", System.Reflection.Missing.Value).ColumnWidth = 5

                worksheet.Range("H3", System.Reflection.Missing.Value).ColumnWidth = 7
                worksheet.Range("K3", System.Reflection.Missing.Value).ColumnWidth = 6
                worksheet.Range("A3", System.Reflection.Missing.Value).ColumnWidth = 7

                worksheet.Range("Q3", System.Reflection.Missing.Value).ColumnWidth = 5
                worksheet.Range("P3", System.Reflection.Missing.Value).ColumnWidth = 5
                worksheet.Range("O3", System.Reflection.Missing.Value).ColumnWidth = 5
                worksheet.Range("N3", System.Reflection.Missing.Value).ColumnWidth = 5
                worksheet.Range("M3", System.Reflection.Missing.Value).ColumnWidth = 5
                worksheet.Range("L3", System.Reflection.Missing.Value).ColumnWidth = 5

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
                ' As in prints, the dashes mark days without data and are skipped by the summary
                ' formulas.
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


                For i As Integer = 1 To 31
                    worksheet.Cells(i + 4, 1) = i
                Next
                worksheet.Range("A3", "Q38").Cells.Borders.LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlDash
                worksheet.Range("A3", "Q38").Cells.BorderAround(Microsoft.Office.Interop.Excel.XlLineStyle.xlDouble, Microsoft.Office.Interop.Excel.XlBorderWeight.xlThick, Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic)

                ' Both combos were already dereferenced in the B1 title, so by this line each one
                ' has a selected item. The month therefore comes out between 1 and the number of
                ' items in cmbMonth.
                Dim month As Integer = cmbMonth.SelectedIndex + 1
                Dim year As Integer = cmbYear.SelectedItem
                Try
                    Dim t As New DataTable
                    DatabaseLayer.tblDailyMonthlyReport_Shamsi(t, stWmocode, month, year)

                    ' Here Visible is set before Maximum, unlike in prints. With no rows, the
                    ' Maximum of -1 throws and the bar stays shown while the summary rows are
                    ' built. The line after the sheet is finished hides it again.
                    ProgressBar1.Visible = True
                    ProgressBar1.Maximum = t.Rows.Count - 1

                    For i As Integer = 0 To t.Rows.Count - 1

                        ' Value climbs from 0 to Count - 1, matching the Maximum set above.
                        ' Because this runs on the UI thread, the bar is updated directly without
                        ' Invoke.
                        ProgressBar1.Value = i

                        If Not IsDBNull(t.Rows(i)("AirTemperatureMin")) Then
                            ' Day d goes to row d + 4, the same mapping as in prints.
                            worksheet.Cells(t.Rows(i)("day") + 4, 2) = Math.Round(t.Rows(i)("AirTemperatureMin"), 1)
                        End If

                        If Not IsDBNull(t.Rows(i)("AirTemperatureMax")) Then
                            worksheet.Cells(t.Rows(i)("day") + 4, 3) = Math.Round(t.Rows(i)("AirTemperatureMax"), 1)
                        End If

                        If Not IsDBNull(t.Rows(i)("AirTemperatureAvg")) Then
                            worksheet.Cells(t.Rows(i)("day") + 4, 4) = Math.Round(t.Rows(i)("AirTemperatureAvg"), 1)
                        End If

                        If Not IsDBNull(t.Rows(i)("HumidityMin")) Then
                            worksheet.Cells(t.Rows(i)("day") + 4, 5) = Math.Round(t.Rows(i)("HumidityMin"))
                        End If

                        If Not IsDBNull(t.Rows(i)("HumidityMax")) Then
                            worksheet.Cells(t.Rows(i)("day") + 4, 6) = Math.Round(t.Rows(i)("HumidityMax"))
                        End If

                        If Not IsDBNull(t.Rows(i)("HumidityAvg")) Then
                            worksheet.Cells(t.Rows(i)("day") + 4, 7) = Math.Round(t.Rows(i)("HumidityAvg"))
                        End If
                        If Not IsDBNull(t.Rows(i)("RainSum")) Then
                            worksheet.Cells(t.Rows(i)("day") + 4, 8) = Math.Round(t.Rows(i)("RainSum"), 2)
                        End If

                        If Not IsDBNull(t.Rows(i)("WSMax")) Then
                            worksheet.Cells(t.Rows(i)("day") + 4, 9) = Math.Round(t.Rows(i)("WSMax"))
                        End If

                        Try
                            Dim value As Single
                            ' A DBNull WSMax makes this conversion throw, and column J for that
                            ' day stays "-".
                            value = DatabaseLayer.tblDaily_GetWDMAX_MonthlyShamsi(stWmocode, month, CType(t.Rows(i)("WSMax"), Single), t.Rows(i)("day"))


                            If IsDBNull(value) Then
                            Else
                                ' Nearest multiple of 10 with banker's rounding: 235 gives 240,
                                ' and 245 also gives 240.
                                worksheet.Cells(t.Rows(i)("day") + 4, 10) = Math.Round(value / 10) * 10
                            End If

                        Catch ex As Exception

                        End Try


                        If Not IsDBNull(t.Rows(i)("Evaporation")) Then
                            worksheet.Cells(t.Rows(i)("day") + 4, 11) = Math.Round(t.Rows(i)("Evaporation"), 1)
                        End If

                        If Not IsDBNull(t.Rows(i)("SunShine")) Then
                            ' A value that rounds to 0.0 leaves the dash in place.
                            If Math.Round(t.Rows(i)("SunShine"), 1) <> 0 Then
                                worksheet.Cells(t.Rows(i)("day") + 4, 12) = Math.Round(t.Rows(i)("SunShine"), 1)
                            End If
                        End If

                        If Not IsDBNull(t.Rows(i)("Humidity03")) Then
                            worksheet.Cells(t.Rows(i)("day") + 4, 13) = Math.Round(t.Rows(i)("Humidity03"))
                        End If
                        If Not IsDBNull(t.Rows(i)("Humidity09")) Then
                            worksheet.Cells(t.Rows(i)("day") + 4, 14) = Math.Round(t.Rows(i)("Humidity09"))
                        End If

                        If Not IsDBNull(t.Rows(i)("Humidity15")) Then
                            worksheet.Cells(t.Rows(i)("day") + 4, 15) = Math.Round(t.Rows(i)("Humidity15"))
                        End If


                        If Not IsDBNull(t.Rows(i)("SurfaceTempMin")) Then
                            worksheet.Cells(t.Rows(i)("day") + 4, 16) = Math.Round(t.Rows(i)("SurfaceTempMin"), 1)
                        End If

                        If Not IsDBNull(t.Rows(i)("SurfaceTempMax")) Then
                            worksheet.Cells(t.Rows(i)("day") + 4, 17) = Math.Round(t.Rows(i)("SurfaceTempMax"), 1)
                        End If

                    Next
                Catch ex As Exception
                End Try

                ' In both builders the summary labels are written after the day loop, so a failed
                ' query or loop still gets labelled summary rows.
                worksheet.Cells(36, 1) = GetMsgByCode_Lang("_0133", GetRegKey("Software\Lordabex\AWS\Config", "language"))
                worksheet.Cells(37, 1) = GetMsgByCode_Lang("_0132", GetRegKey("Software\Lordabex\AWS\Config", "language"))
                worksheet.Cells(38, 1) = GetMsgByCode_Lang("_0134", GetRegKey("Software\Lordabex\AWS\Config", "language"))

                worksheet.Range("B36", System.Reflection.Missing.Value).Formula = "=SUM(B5:B35)"
                Dim q As Single
                ' As in prints, the bound turns an Excel error result into "-", while an all-dash
                ' column gives 0 for SUM.
                q = worksheet.Range("B36", System.Reflection.Missing.Value).Value
                If q > 99999 Or q < -99999 Then
                    worksheet.Range("B36", System.Reflection.Missing.Value).Value = "-"
                Else
                    worksheet.Range("B36", System.Reflection.Missing.Value).Value = Math.Round(q, 1)
                End If

                worksheet.Range("B37", System.Reflection.Missing.Value).Formula = "=AVERAGE(B5:B35)"
                q = worksheet.Range("B37", System.Reflection.Missing.Value).Value
                If q < -99999 Or q < -99999 Then
                    worksheet.Range("B37", System.Reflection.Missing.Value).Value = "-"
                Else
                    worksheet.Range("B37", System.Reflection.Missing.Value).Value = Math.Round(q, 1)
                End If

                worksheet.Range("B38", System.Reflection.Missing.Value).Formula = "=MIN(B5:B35)"
                q = worksheet.Range("B38", System.Reflection.Missing.Value).Value
                If q > 99999 Or q < -99999 Then
                    worksheet.Range("B38", System.Reflection.Missing.Value).Value = "-"
                Else
                    worksheet.Range("B38", System.Reflection.Missing.Value).Value = Math.Round(q, 1)
                End If
                worksheet.Range("C36", System.Reflection.Missing.Value).Formula = "=SUM(C5:C35)"

                q = worksheet.Range("C36", System.Reflection.Missing.Value).Value
                If q > 99999 Or q < -99999 Then
                    worksheet.Range("C36", System.Reflection.Missing.Value).Value = "-"
                Else
                    worksheet.Range("C36", System.Reflection.Missing.Value).Value = Math.Round(q, 1)
                End If

                worksheet.Range("C37", System.Reflection.Missing.Value).Formula = "=AVERAGE(C5:C35)"
                q = worksheet.Range("C37", System.Reflection.Missing.Value).Value
                If q > 99999 Or q < -99999 Then
                    worksheet.Range("C37", System.Reflection.Missing.Value).Value = "-"
                Else
                    worksheet.Range("C37", System.Reflection.Missing.Value).Value = Math.Round(q, 1)
                End If

                worksheet.Range("C38", System.Reflection.Missing.Value).Formula = "=MAX(C5:C35)"
                q = worksheet.Range("C38", System.Reflection.Missing.Value).Value
                If q > 99999 Or q < -99999 Then
                    worksheet.Range("C38", System.Reflection.Missing.Value).Value = "-"
                Else
                    worksheet.Range("C38", System.Reflection.Missing.Value).Value = Math.Round(q, 1)
                End If

                ' In this builder D36 is only shaded and never read, so it stays empty. D38 below
                ' is handled the same way.
                worksheet.Range("D36", System.Reflection.Missing.Value).Interior.ColorIndex = 15
                worksheet.Range("D37", System.Reflection.Missing.Value).Formula = "=AVERAGE(D5:D35)"
                q = worksheet.Range("D37", System.Reflection.Missing.Value).Value
                If q > 99999 Or q < -99999 Then
                    worksheet.Range("D37", System.Reflection.Missing.Value).Value = "-"
                Else
                    worksheet.Range("D37", System.Reflection.Missing.Value).Value = Math.Round(q, 1)
                End If

                worksheet.Range("D38", System.Reflection.Missing.Value).Interior.ColorIndex = 15

                worksheet.Range("E36", System.Reflection.Missing.Value).Formula = "=SUM(E5:E35)"
                q = worksheet.Range("E36", System.Reflection.Missing.Value).Value
                If q > 99999 Or q < -99999 Then
                    worksheet.Range("E36", System.Reflection.Missing.Value).Value = "-"
                Else
                    worksheet.Range("E36", System.Reflection.Missing.Value).Value = Math.Round(q)
                End If

                worksheet.Range("E37", System.Reflection.Missing.Value).Formula = "=AVERAGE(E5:E35)"
                q = worksheet.Range("E37", System.Reflection.Missing.Value).Value
                If q > 99999 Or q < -99999 Then
                    worksheet.Range("E37", System.Reflection.Missing.Value).Value = "-"
                Else
                    worksheet.Range("E37", System.Reflection.Missing.Value).Value = Math.Round(q)
                End If

                worksheet.Range("E38", System.Reflection.Missing.Value).Formula = "=MIN(E5:E35)"
                q = worksheet.Range("E38", System.Reflection.Missing.Value).Value
                If q > 99999 Or q < -99999 Then
                    worksheet.Range("E38", System.Reflection.Missing.Value).Value = "-"
                Else
                    worksheet.Range("E38", System.Reflection.Missing.Value).Value = Math.Round(q)
                End If

                worksheet.Range("F36", System.Reflection.Missing.Value).Formula = "=SUM(F5:F35)"
                q = worksheet.Range("F36", System.Reflection.Missing.Value).Value
                If q > 99999 Or q < -99999 Then
                    worksheet.Range("F36", System.Reflection.Missing.Value).Value = "-"
                Else
                    worksheet.Range("F36", System.Reflection.Missing.Value).Value = Math.Round(q)
                End If

                worksheet.Range("F37", System.Reflection.Missing.Value).Formula = "=AVERAGE(F5:F35)"
                q = worksheet.Range("F37", System.Reflection.Missing.Value).Value
                If q > 99999 Or q < -99999 Then
                    worksheet.Range("F37", System.Reflection.Missing.Value).Value = "-"
                Else
                    worksheet.Range("F37", System.Reflection.Missing.Value).Value = Math.Round(q)
                End If

                worksheet.Range("F38", System.Reflection.Missing.Value).Formula = "=MAX(F5:F35)"
                q = worksheet.Range("F38", System.Reflection.Missing.Value).Value
                If q > 99999 Or q < -99999 Then
                    worksheet.Range("F38", System.Reflection.Missing.Value).Value = "-"
                Else
                    worksheet.Range("F38", System.Reflection.Missing.Value).Value = Math.Round(q)
                End If

                worksheet.Range("G36", System.Reflection.Missing.Value).Interior.ColorIndex = 15
                worksheet.Range("G37", System.Reflection.Missing.Value).Formula = "=AVERAGE(G5:G35)"
                q = worksheet.Range("G37", System.Reflection.Missing.Value).Value
                If q > 99999 Or q < -99999 Then
                    worksheet.Range("G37", System.Reflection.Missing.Value).Value = "-"
                Else
                    worksheet.Range("G37", System.Reflection.Missing.Value).Value = Math.Round(q)
                End If

                worksheet.Range("G38", System.Reflection.Missing.Value).Interior.ColorIndex = 15

                worksheet.Range("H36", System.Reflection.Missing.Value).Formula = "=SUM(H5:H35)"
                q = worksheet.Range("H36", System.Reflection.Missing.Value).Value
                If q > 99999 Or q < -99999 Then
                    worksheet.Range("H36", System.Reflection.Missing.Value).Value = "-"
                Else
                    worksheet.Range("H36", System.Reflection.Missing.Value).Value = Math.Round(q, 1)
                End If

                ' This is the same maximum and first-match scan as in prints. An error in the MAX
                ' formula or its read skips the scan and leaves J38 empty.
                Try
                    worksheet.Range("I38", System.Reflection.Missing.Value).Formula = "=MAX(I5:I35)"
                    q = worksheet.Range("I38", System.Reflection.Missing.Value).Value
                    If q > 99999 Or q < -99999 Then
                        worksheet.Range("I38", System.Reflection.Missing.Value).Value = "-"
                    Else
                        ' I38 is rounded to one decimal here, but the maximum of whole numbers is
                        ' still whole, so the exact match below still works.
                        worksheet.Range("I38", System.Reflection.Missing.Value).Value = Math.Round(q, 1)
                    End If
                    For t As Integer = 5 To 35
                        Dim refI, refJ As String
                        refI = "I" & t
                        refJ = "J" & t
                        Try
                            If CStr(worksheet.Range(refI, System.Reflection.Missing.Value).Value) <> "-" Then
                                If CSng(worksheet.Range(refI, System.Reflection.Missing.Value).Value) = q Then
                                    worksheet.Range("J38", System.Reflection.Missing.Value).Value = worksheet.Range(refJ, System.Reflection.Missing.Value).Value
                                    Exit For
                                End If
                            End If
                        Catch ex As Exception
                        End Try
                    Next

                Catch ex As Exception
                End Try

                worksheet.Range("K36", System.Reflection.Missing.Value).Formula = "=sum(K5:K35)"
                q = worksheet.Range("K36", System.Reflection.Missing.Value).Value
                If q > 99999 Or q < -99999 Then
                    worksheet.Range("K36", System.Reflection.Missing.Value).Value = "-"
                Else
                    worksheet.Range("K36", System.Reflection.Missing.Value).Value = Math.Round(q, 1)
                End If

                ' I38 and J38 must be reset after this block fill, as the next two lines do.
                worksheet.Range("H37", "L38").Interior.ColorIndex = 15
                worksheet.Range("I38", System.Reflection.Missing.Value).Interior.ColorIndex = 2
                worksheet.Range("J38", System.Reflection.Missing.Value).Interior.ColorIndex = 2
                worksheet.Range("I36", System.Reflection.Missing.Value).Interior.ColorIndex = 15
                worksheet.Range("J36", System.Reflection.Missing.Value).Interior.ColorIndex = 15

                worksheet.Range("L36", System.Reflection.Missing.Value).Formula = "=SUM(L5:L35)"
                q = worksheet.Range("L36", System.Reflection.Missing.Value).Value
                If q > 99999 Or q < -99999 Then
                    worksheet.Range("L36", System.Reflection.Missing.Value).Value = "-"
                Else
                    worksheet.Range("L36", System.Reflection.Missing.Value).Value = Math.Round(q, 1)
                End If
                worksheet.Range("L37", System.Reflection.Missing.Value).Interior.ColorIndex = 15
                worksheet.Range("L38", System.Reflection.Missing.Value).Interior.ColorIndex = 15

                worksheet.Range("M36", System.Reflection.Missing.Value).Formula = "=SUM(M5:M35)"
                q = worksheet.Range("M36", System.Reflection.Missing.Value).Value
                If q > 99999 Or q < -99999 Then
                    worksheet.Range("M36", System.Reflection.Missing.Value).Value = "-"
                Else
                    worksheet.Range("M36", System.Reflection.Missing.Value).Value = Math.Round(q, 1)
                End If
                worksheet.Range("M37", System.Reflection.Missing.Value).Formula = "=AVERAGE(M5:M35)"
                q = worksheet.Range("M37", System.Reflection.Missing.Value).Value
                If q > 99999 Or q < -99999 Then
                    worksheet.Range("M37", System.Reflection.Missing.Value).Value = "-"
                Else
                    worksheet.Range("M37", System.Reflection.Missing.Value).Value = Math.Round(q)
                End If

                worksheet.Range("M38", System.Reflection.Missing.Value).Interior.ColorIndex = 15
                worksheet.Range("N36", System.Reflection.Missing.Value).Formula = "=SUM(N5:N35)"
                q = worksheet.Range("N36", System.Reflection.Missing.Value).Value
                If q > 99999 Or q < -99999 Then
                    worksheet.Range("N36", System.Reflection.Missing.Value).Value = "-"
                Else
                    worksheet.Range("N36", System.Reflection.Missing.Value).Value = Math.Round(q, 1)
                End If

                worksheet.Range("N37", System.Reflection.Missing.Value).Formula = "=AVERAGE(N5:N35)"
                q = worksheet.Range("N37", System.Reflection.Missing.Value).Value
                If q > 99999 Or q < -99999 Then
                    worksheet.Range("N37", System.Reflection.Missing.Value).Value = "-"
                Else
                    worksheet.Range("N37", System.Reflection.Missing.Value).Value = Math.Round(q)
                End If


                worksheet.Range("N38", System.Reflection.Missing.Value).Interior.ColorIndex = 15
                worksheet.Range("O36", System.Reflection.Missing.Value).Formula = "=SUM(O5:O35)"
                q = worksheet.Range("O36", System.Reflection.Missing.Value).Value
                If q > 99999 Or q < -99999 Then
                    worksheet.Range("O36", System.Reflection.Missing.Value).Value = "-"
                Else
                    worksheet.Range("O36", System.Reflection.Missing.Value).Value = Math.Round(q, 1)
                End If
                worksheet.Range("O37", System.Reflection.Missing.Value).Formula = "=AVERAGE(O5:O35)"
                q = worksheet.Range("O37", System.Reflection.Missing.Value).Value
                If q > 99999 Or q < -99999 Then
                    worksheet.Range("O37", System.Reflection.Missing.Value).Value = "-"
                Else
                    worksheet.Range("O37", System.Reflection.Missing.Value).Value = Math.Round(q)
                End If


                worksheet.Range("O38", System.Reflection.Missing.Value).Interior.ColorIndex = 15
                worksheet.Range("P38", System.Reflection.Missing.Value).Formula = "=MIN(P5:P35)"
                q = worksheet.Range("P38", System.Reflection.Missing.Value).Value
                If q > 99999 Or q < -99999 Then
                    worksheet.Range("P38", System.Reflection.Missing.Value).Value = "-"
                Else
                    worksheet.Range("P38", System.Reflection.Missing.Value).Value = Math.Round(q, 1)
                End If


                worksheet.Range("P37", System.Reflection.Missing.Value).Interior.ColorIndex = 15
                worksheet.Range("P36", System.Reflection.Missing.Value).Interior.ColorIndex = 15
                worksheet.Range("Q38", System.Reflection.Missing.Value).Formula = "=MAX(Q5:Q35)"
                q = worksheet.Range("Q38", System.Reflection.Missing.Value).Value
                If q > 99999 Or q < -99999 Then
                    worksheet.Range("Q38", System.Reflection.Missing.Value).Value = "-"
                Else
                    worksheet.Range("Q38", System.Reflection.Missing.Value).Value = Math.Round(q, 1)
                End If
                worksheet.Range("Q37", System.Reflection.Missing.Value).Interior.ColorIndex = 15
                worksheet.Range("Q36", System.Reflection.Missing.Value).Interior.ColorIndex = 15

                ' Excel becomes visible only here, after every summary cell has been written.
                _Application.Visible = True
                worksheet.Activate()
            Catch ex As Exception
                MsgBox(GetMsgByCode_Lang("_0135", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information, GetMsgByCode_Lang("_0136", GetRegKey("Software\Lordabex\AWS\Config", "language")))
            End Try
            ' btnPrint is enabled after every attempt, including one where the sheet failed and
            ' message _0135 was shown.
            btnPrint.Enabled = True
            ' Runs after a success and after message _0135 alike, and hides the bar that was shown
            ' during the day loop.
            ProgressBar1.Visible = False
        Catch ex As Exception
            ' Errors before the sheet is filled, such as while creating the workbook, land here
            ' and show the raw exception message.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Each click starts prints on its own thread. That run builds and previews a new workbook in a
    ''' new Excel instance, independent of the one btnReport_Click left open.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Try
            ' prints runs on this thread, so the form stays responsive while it builds the sheet.
            Printthread = New Threading.Thread(AddressOf prints)

            ' Start returns at once and the handler does not wait. Repeated clicks therefore run
            ' several prints side by side, each updating ProgressBar1 through Invoke.
            Printthread.Start()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Sets the form and control texts from the English resource. A failure stops at that line, and
    ''' the remaining texts keep their previous values.
    ''' </summary>
    Private Sub setToEnglish()
        Try

            ' Only the form caption, the two buttons and the two labels are set. The combo boxes
            ' are not touched here, so they keep whatever items they already have in either
            ' language.
            Me.Text = My.Resources.RsrcfrmMonthlyReportEng.Text


            btnReport.Text = My.Resources.RsrcfrmMonthlyReportEng.btnReport
            btnPrint.Text = My.Resources.RsrcfrmMonthlyReportEng.btnPrint
            Label1.Text = My.Resources.RsrcfrmMonthlyReportEng.Label1
            Label2.Text = My.Resources.RsrcfrmMonthlyReportEng.Label2

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same as setToEnglish, using the Farsi resource.
    ''' </summary>
    Private Sub setToFarsi()
        Try

            ' Matches setToEnglish line for line. A control that should be translated needs its
            ' own line in both methods.
            Me.Text = My.Resources.RsrcfrmMonthlyReportFarsi.Text


            btnReport.Text = My.Resources.RsrcfrmMonthlyReportFarsi.btnReport
            btnPrint.Text = My.Resources.RsrcfrmMonthlyReportFarsi.btnPrint
            Label1.Text = My.Resources.RsrcfrmMonthlyReportFarsi.Label1
            Label2.Text = My.Resources.RsrcfrmMonthlyReportFarsi.Label2
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click

    End Sub
End Class
