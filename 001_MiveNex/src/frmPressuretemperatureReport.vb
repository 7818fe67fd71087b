' Builds a one-month report in a new Excel workbook, with one row per day holding dry temperature,
' QFF and QFE at 15:00, 09:00 and 03:00 Z, followed by a sum row and an average row for each
' column. btnReport_Click and prints both lay out the same sheet and fill it from the table that
' DatabaseLayer.tblDailyMonthlyReport returns for the selected month and year. btnReport_Click
' builds the sheet with Excel hidden and leaves the workbook open for the user. prints runs on a
' worker thread started by btnPrint_Click, shows a print preview and then discards the workbook.
' Both methods write through the shared worksheet and tblSensors_Main_Ref fields, and
' btnPrint_Click disables the form while prints runs, so the two never overlap through the UI.
' Option Compare Text makes every string comparison here case-insensitive, including the Select
' Case in GetMonth and the language check on load.
Option Compare Text
Option Explicit On

Imports System.Data.SqlClient
Imports System.Reflection
Imports System.Threading
Imports Microsoft.Office.Interop.Excel


Public Class frmPressuretemperatureReport
    ''' <summary>
    ''' Receives the daily rows for the report. The fill loops read a day column and the
    ''' Temperature, QFF and AirPressure columns for the 15, 09 and 03 hours from it. If a row lacks
    ''' one of these columns, the per-row Catch skips the rest of that row from that column on.
    ''' </summary>
    Dim tblSensors_Main_Ref As System.Data.DataTable
    Dim tblSensors_Main_wind As System.Data.DataTable
    Dim tblSensors_Main_windD As System.Data.DataTable
    Dim dt3 As DateTime
    Dim dt4 As DateTime
    Dim dt As String
    Dim dt2 As String
    ''' <summary>
    ''' Both report methods assign this field and write through it. Once either has run, it points
    ''' at the first sheet of the most recently created workbook.
    ''' </summary>
    Dim worksheet As Microsoft.Office.Interop.Excel._Worksheet
    ''' <summary>
    ''' Holds the worker thread running prints, so that btnPrint_Click can poll it with Join.
    ''' </summary>
    Dim Printthread As Thread

    Private Stationlist As New List(Of [String])()
    Private WMOCodelist As New List(Of [String])()


    ''' <summary>
    ''' Runs on the worker thread started by btnPrint_Click. Excel stays visible while the sheet is
    ''' built and filled, then a print preview is shown. Afterwards the workbook is closed without
    ''' saving and Excel quits, so nothing of the report remains once the preview is closed. The
    ''' title uses stWmocode where btnReport_Click uses stName.
    ''' </summary>
    Public Sub prints()
        ' Turns off the cross-thread check for all controls, so this worker thread can set
        ' ProgressBar1 and read cmbMonth and cmbYear directly. Without it, those accesses throw
        ' InvalidOperationException when a debugger is attached.
        Control.CheckForIllegalCrossThreadCalls = False

        ProgressBar1.Minimum = 0
        ' Starts a new Excel instance through COM, so each call to prints or btnReport_Click works
        ' in its own instance.
        Dim objApp_Late As New Microsoft.Office.Interop.Excel.Application
        If objApp_Late Is Nothing Then
            MsgBox("ERROR: EXCEL couldn't be started!")
            System.Environment.[Exit](0)
        End If

        objApp_Late.Visible = True
        ' xlWBATWorksheet creates a workbook with a single worksheet, which objSheets(1) then
        ' picks.
        Dim objBook As _Workbook = CType(objApp_Late.Workbooks.Add(XlWBATemplate.xlWBATWorksheet), _
            _Workbook)
        Dim objSheets As Sheets = objBook.Worksheets
        worksheet = CType(objSheets(1), _Worksheet)
        If worksheet Is Nothing Then
            MsgBox("Can not create worksheet.", MsgBoxStyle.Exclamation)
        Else

            worksheet.Activate()
            Try
                With worksheet
                    ' Centers every cell before any text is written, so the headers, day numbers
                    ' and values all inherit the alignment.
                    .Cells.HorizontalAlignment = XlHAlign.xlHAlignCenter
                    .Cells.VerticalAlignment = XlHAlign.xlHAlignCenter
                    ' Bolds rows 3 and 4, the two header rows. The range reaches column Q,
                    ' although the table itself ends at J.
                    .Range("A3", "Q4").Font.Bold = True

                    ' Row 1 is made tall to hold the title, whose parts are joined with vbNewLine
                    ' into three lines.
                    .Range("B1").RowHeight = 80
                    ' The title is built from localized message texts, looked up with the registry
                    ' language value, plus stProvince, stWmocode and the selected month and year.
                    ' If no month or year is selected, SelectedItem is Nothing and ToString
                    ' throws, so the outer Catch shows its message instead of a report.
                    .Range("B1").Value = GetMsgByCode_Lang("_0138", GetRegKey("Software\Lordabex\AWS\Config", "language")) & vbNewLine & _
                                            GetMsgByCode_Lang("_0142", GetRegKey("Software\Lordabex\AWS\Config", "language")) & stProvince & vbNewLine & _
                                            GetMsgByCode_Lang("_0119", GetRegKey("Software\Lordabex\AWS\Config", "language")) & stWmocode & _
                                            GetMsgByCode_Lang("_0160", GetRegKey("Software\Lordabex\AWS\Config", "language")) & cmbMonth.SelectedItem.ToString & _
                                            GetMsgByCode_Lang("_0141", GetRegKey("Software\Lordabex\AWS\Config", "language")) & cmbYear.SelectedItem.ToString

                    ' Value columns B to J get width 5 and the day column A gets width 7. Setting
                    ' ColumnWidth on a single cell sets it for that cell's whole column.
                    .Range("B3").ColumnWidth = 5
                    .Range("I3").ColumnWidth = 5
                    .Range("J3").ColumnWidth = 5
                    .Range("C3").ColumnWidth = 5
                    .Range("D3").ColumnWidth = 5
                    .Range("E3").ColumnWidth = 5
                    .Range("F3").ColumnWidth = 5
                    .Range("G3").ColumnWidth = 5
                    .Range("H3").ColumnWidth = 5
                    .Range("A3").ColumnWidth = 7
                    '
                    ' Add table headers going cell by cell.
                    '
                    .Range("A1", "J1").MergeCells = True

                    ' B3:D3, E3:G3 and H3:J3 each hold one observation time above its three value
                    ' columns. A3:A4 holds the day-column heading across both header rows.
                    .Range("B3", "D3").MergeCells = True
                    .Range("E3", "G3").MergeCells = True
                    .Range("I3", "J3").MergeCells = True
                    .Range("A3", "A4").MergeCells = True
                    .Range("H3", "J3").MergeCells = True
                    .Cells(3, 1) = GetMsgByCode_Lang("_0143", GetRegKey("Software\Lordabex\AWS\Config", "language"))
                    ' Prefills every day-and-value cell with '-'. Days the query returns no row
                    ' for, and readings that are DBNull, therefore still show '-'. SUM and AVERAGE
                    ' below skip these text cells.
                    .Range("B5", "J35").Value = "-"
                    ' Row 3 holds the observation hours at columns 2, 5 and 8, and row 4 repeats T
                    ' Dry, QFF, QFE under each hour. This gives the fixed column map the fill loop
                    ' relies on: temperature in 2/5/8, QFF in 3/6/9 and QFE in 4/7/10.
                    .Cells(3, 2) = "15:00 Z"
                    .Cells(3, 5) = "09:00 Z"
                    .Cells(3, 8) = "03:00 Z "

                    .Cells(4, 2) = "T Dry"
                    .Cells(4, 3) = "QFF"
                    .Cells(4, 4) = "QFE"


                    .Cells(4, 5) = "T Dry"
                    .Cells(4, 6) = "QFF"
                    .Cells(4, 7) = "QFE"


                    .Cells(4, 8) = "T Dry"
                    .Cells(4, 9) = "QFF"
                    .Cells(4, 10) = "QFE"
                    ' Writes day numbers 1 to 31 into rows 5 to 35, with day d at row d + 4. These
                    ' are the same rows the fill loop writes each day's values to.
                    For i = 1 To 31
                        .Cells(i + 4, 1) = i
                    Next i
                    ' Dashed borders cover A3:J37, which spans the two header rows, the 31 day
                    ' rows, and the sum and average rows 36 and 37.
                    .Range("A3", "J37").Cells.Borders.LineStyle = XlLineStyle.xlDash


                    ' BorderAround then draws a thick double line around the same block, over its
                    ' dashed outer edges.
                    .Range("A3", "J37").Cells.BorderAround(XlLineStyle.xlDouble, XlBorderWeight.xlThick, _
                    XlColorIndex.xlColorIndexAutomatic, Missing.Value)
                End With

                ' The month number is the list position plus one, so the month list has to be in
                ' calendar order starting at January. Index 0 gives month 1.
                Dim mon As Integer = cmbMonth.SelectedIndex + 1
                ' CInt converts the selected year item. A non-numeric item throws, and the outer
                ' Catch reports it.
                Dim yr As Integer = CInt(cmbYear.SelectedItem)

                ' Fills tblSensors_Main_Ref with the daily rows for this station code, month and
                ' year. Everything below reads that field.
                DatabaseLayer.tblDailyMonthlyReport(tblSensors_Main_Ref, stWmocode, mon, yr)

                ' Any failure reading the table as a whole, for example a table left as Nothing,
                ' is swallowed here, so the sum and average rows are still written.
                Try
                    If tblSensors_Main_Ref.Rows.Count > 0 Then
                        ' Maximum is Count - 1 because Value runs from 0 to Count - 1. With 30
                        ' rows, the bar goes from 0 to 29.
                        ProgressBar1.Maximum = tblSensors_Main_Ref.Rows.Count - 1
                        ProgressBar1.Visible = True
                        For i As Integer = 0 To tblSensors_Main_Ref.Rows.Count - 1

                            ProgressBar1.Value = i

                            ' Each row has its own Try. An exception stops only the remaining
                            ' columns of that row, and the loop moves on to the next row.
                            Try
                                ' A value is written only when it is not DBNull, so a missing
                                ' reading keeps the prefilled '-'. The target row is the day plus
                                ' 4: day 12 lands on row 16. Temperatures go to columns 2, 5 and 8
                                ' without rounding.
                                If Not IsDBNull(tblSensors_Main_Ref.Rows(i)("Temperature15")) Then


                                    worksheet.Cells(tblSensors_Main_Ref.Rows(i)("day") + 4, 2) = tblSensors_Main_Ref.Rows(i)("Temperature15")
                                End If

                                If Not IsDBNull(tblSensors_Main_Ref.Rows(i)("Temperature09")) Then


                                    worksheet.Cells(tblSensors_Main_Ref.Rows(i)("day") + 4, 5) = tblSensors_Main_Ref.Rows(i)("Temperature09")
                                End If

                                If Not IsDBNull(tblSensors_Main_Ref.Rows(i)("Temperature03")) Then


                                    worksheet.Cells(tblSensors_Main_Ref.Rows(i)("day") + 4, 8) = tblSensors_Main_Ref.Rows(i)("Temperature03")
                                End If
                                ' QFF values are rounded to one decimal, so 1013.46 becomes
                                ' 1013.5.
                                If Not IsDBNull(tblSensors_Main_Ref.Rows(i)("QFF15")) Then
                                    worksheet.Cells(tblSensors_Main_Ref.Rows(i)("day") + 4, 3) = Math.Round(tblSensors_Main_Ref.Rows(i)("QFF15"), 1)
                                End If
                                If Not IsDBNull(tblSensors_Main_Ref.Rows(i)("QFF09")) Then
                                    worksheet.Cells(tblSensors_Main_Ref.Rows(i)("day") + 4, 6) = Math.Round(tblSensors_Main_Ref.Rows(i)("QFF09"), 1)
                                End If
                                If Not IsDBNull(tblSensors_Main_Ref.Rows(i)("QFF03")) Then
                                    worksheet.Cells(tblSensors_Main_Ref.Rows(i)("day") + 4, 9) = Math.Round(tblSensors_Main_Ref.Rows(i)("QFF03"), 1)
                                End If
                                ' QFE, taken from the AirPressure columns, is rounded to a whole
                                ' number. Math.Round's default is round-half-to-even, so 1012.5
                                ' becomes 1012 and 1013.5 becomes 1014.
                                If Not IsDBNull(tblSensors_Main_Ref.Rows(i)("AirPressure15")) Then
                                    worksheet.Cells(tblSensors_Main_Ref.Rows(i)("day") + 4, 4) = Math.Round(tblSensors_Main_Ref.Rows(i)("AirPressure15"))
                                End If
                                If Not IsDBNull(tblSensors_Main_Ref.Rows(i)("AirPressure09")) Then
                                    worksheet.Cells(tblSensors_Main_Ref.Rows(i)("day") + 4, 7) = Math.Round(tblSensors_Main_Ref.Rows(i)("AirPressure09"))
                                End If
                                If Not IsDBNull(tblSensors_Main_Ref.Rows(i)("AirPressure03")) Then
                                    worksheet.Cells(tblSensors_Main_Ref.Rows(i)("day") + 4, 10) = Math.Round(tblSensors_Main_Ref.Rows(i)("AirPressure03"))
                                End If

                            Catch ex As Exception

                            End Try


                        Next

                    End If

                Catch ex As Exception

                End Try


                ' Column A of rows 36 and 37 gets the localized labels for the two rows that hold
                ' the SUM and AVERAGE results.
                worksheet.Cells(36, 1) = GetMsgByCode_Lang("_0133", GetRegKey("Software\Lordabex\AWS\Config", "language"))
                worksheet.Cells(37, 1) = GetMsgByCode_Lang("_0132", GetRegKey("Software\Lordabex\AWS\Config", "language"))

                ' Every column's sum and average follow the same steps. Excel computes the formula
                ' over rows 5 to 35, the result is read back into a Single, and the cell is
                ' overwritten with either '-' or the rounded number, so the finished sheet holds
                ' values, not formulas. Results above 99999 or below -99999 are shown as '-'.
                worksheet.Range("B36").Formula = "=SUM(B5:B35)"
                ' A column with no numbers sums to 0, because SUM skips the '-' text cells. That 0
                ' falls inside the range and is kept.
                Dim val As Single = worksheet.Range("B36").Value
                If val > 99999 Or val < -99999 Then
                    worksheet.Range("B36").Value = "-"
                Else

                    worksheet.Range("B36").Value = Math.Round(val, 1)
                End If

                ' AVERAGE counts only numeric cells, so days left as '-' do not pull the average
                ' down. Three readings of 10, 12 and 14 give 12, even though the range covers 31
                ' rows.
                worksheet.Range("B37").Formula = "=AVERAGE(B5:B35)"
                val = worksheet.Range("B37").Value
                If val > 99999 Or val < -99999 Then
                    worksheet.Range("B37").Value = "-"
                Else

                    worksheet.Range("B37").Value = Math.Round(val, 1)
                End If

                worksheet.Range("C36").Formula = "=SUM(C5:C35)"
                val = worksheet.Range("C36").Value
                If val > 99999 Or val < -99999 Then
                    worksheet.Range("C36").Value = "-"
                Else

                    worksheet.Range("C36").Value = Math.Round(val, 1)
                End If

                worksheet.Range("C37").Formula = "=AVERAGE(C5:C35)"
                val = worksheet.Range("C37").Value
                If val > 99999 Or val < -99999 Then
                    worksheet.Range("C37").Value = "-"
                Else

                    worksheet.Range("C37").Value = Math.Round(val, 1)
                End If

                worksheet.Range("D36").Formula = "=SUM(D5:D35)"
                val = worksheet.Range("D36").Value
                If val > 99999 Or val < -99999 Then
                    worksheet.Range("D36").Value = "-"
                Else

                    worksheet.Range("D36").Value = Math.Round(val, 1)
                End If

                worksheet.Range("D37").Formula = "=AVERAGE(D5:D35)"
                val = worksheet.Range("D37").Value
                If val > 99999 Or val < -99999 Then
                    worksheet.Range("D37").Value = "-"
                Else

                    worksheet.Range("D37").Value = Math.Round(val, 1)
                End If


                ' From column E onward, sums and averages are rounded to whole numbers, while B, C
                ' and D above keep one decimal. A sum of 512.6 in E36 shows as 513.
                worksheet.Range("E36").Formula = "=SUM(E5:E35)"
                val = worksheet.Range("E36").Value
                If val > 99999 Or val < -99999 Then
                    worksheet.Range("E36").Value = "-"
                Else

                    worksheet.Range("E36").Value = Math.Round(val)
                End If

                worksheet.Range("E37").Formula = "=AVERAGE(E5:E35)"
                val = worksheet.Range("E37").Value
                If val > 99999 Or val < -99999 Then
                    worksheet.Range("E37").Value = "-"
                Else

                    worksheet.Range("E37").Value = Math.Round(val)
                End If

                worksheet.Range("F36").Formula = "=SUM(F5:F35)"
                val = worksheet.Range("F36").Value
                If val > 99999 Or val < -99999 Then
                    worksheet.Range("F36").Value = "-"
                Else

                    worksheet.Range("F36").Value = Math.Round(val)
                End If

                worksheet.Range("F37").Formula = "=AVERAGE(F5:F35)"
                val = worksheet.Range("F37").Value
                If val > 99999 Or val < -99999 Then
                    worksheet.Range("F37").Value = "-"
                Else

                    worksheet.Range("F37").Value = Math.Round(val)
                End If

                worksheet.Range("G36").Formula = "=SUM(G5:G35)"
                val = worksheet.Range("G36").Value
                If val > 99999 Or val < -99999 Then
                    worksheet.Range("G36").Value = "-"
                Else

                    worksheet.Range("G36").Value = Math.Round(val)
                End If

                worksheet.Range("G37").Formula = "=AVERAGE(G5:G35)"
                val = worksheet.Range("G37").Value
                If val > 99999 Or val < -99999 Then
                    worksheet.Range("G37").Value = "-"
                Else

                    worksheet.Range("G37").Value = Math.Round(val)
                End If

                worksheet.Range("H36").Formula = "=SUM(H5:H35)"
                val = worksheet.Range("H36").Value
                If val > 99999 Or val < -99999 Then
                    worksheet.Range("H36").Value = "-"
                Else

                    worksheet.Range("H36").Value = Math.Round(val)
                End If

                worksheet.Range("H37").Formula = "=AVERAGE(H5:H35)"
                val = worksheet.Range("H37").Value
                If val > 99999 Or val < -99999 Then
                    worksheet.Range("H37").Value = "-"
                Else

                    worksheet.Range("H37").Value = Math.Round(val)
                End If

                worksheet.Range("I36").Formula = "=SUM(I5:I35)"
                val = worksheet.Range("I36").Value
                If val > 99999 Or val < -99999 Then
                    worksheet.Range("I36").Value = "-"
                Else

                    worksheet.Range("I36").Value = Math.Round(val)
                End If

                worksheet.Range("I37").Formula = "=AVERAGE(I5:I35)"
                val = worksheet.Range("I37").Value
                If val > 99999 Or val < -99999 Then
                    worksheet.Range("I37").Value = "-"
                Else

                    worksheet.Range("I37").Value = Math.Round(val)
                End If

                worksheet.Range("J36").Formula = "=SUM(J5:J35)"
                val = worksheet.Range("J36").Value
                If val > 99999 Or val < -99999 Then
                    worksheet.Range("J36").Value = "-"
                Else

                    worksheet.Range("J36").Value = Math.Round(val)
                End If

                worksheet.Range("J37").Formula = "=AVERAGE(J5:J35)"
                val = worksheet.Range("J37").Value
                If val > 99999 Or val < -99999 Then
                    worksheet.Range("J37").Value = "-"
                Else

                    worksheet.Range("J37").Value = Math.Round(val)
                End If
            Catch ex As Exception
                ' Any exception during layout or filling lands here and shows a localized message.
                ' Execution then still continues to the preview with whatever had been written.
                MsgBox(GetMsgByCode_Lang("_0135", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information, GetMsgByCode_Lang("_0136", GetRegKey("Software\Lordabex\AWS\Config", "language")))

            End Try

            ' Runs on both the success and the failure path, because the outer Try has already
            ' ended.
            ProgressBar1.Visible = False

            Try
                ' The window is shown for the preview and hidden again when PrintPreview returns.
                ' The workbook is then closed without saving and the instance quits.
                objApp_Late.Visible = True
                worksheet.PrintPreview()
                objApp_Late.Visible = False
                objBook.Close(False)
                objApp_Late.Quit()

            Catch ex As Exception

            End Try
        End If

    End Sub

    ''' <summary>
    ''' Builds the same sheet as prints, but on the UI thread, with Excel hidden while cells are
    ''' written. The workbook is left open for the user to save or close. The title uses stName in
    ''' place of stWmocode, and rows from an earlier report are cleared before the query.
    ''' </summary>
    Private Sub btnReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReport.Click
        ProgressBar1.Minimum = 0

        Dim objApp_Late As New Microsoft.Office.Interop.Excel.Application
        If objApp_Late Is Nothing Then
            MsgBox("ERROR: EXCEL couldn't be started!")
            System.Environment.[Exit](0)
        End If

        ' Excel stays hidden during the many cell writes.
        objApp_Late.Visible = False
        Dim objBook As _Workbook = CType(objApp_Late.Workbooks.Add(XlWBATemplate.xlWBATWorksheet), _
            _Workbook)
        Dim objSheets As Sheets = objBook.Worksheets
        worksheet = CType(objSheets(1), _Worksheet)
        If worksheet Is Nothing Then
            MsgBox("Can not create worksheet.", MsgBoxStyle.Exclamation)

        Else
            worksheet.Activate()

            Try
                With worksheet
                    .Cells.HorizontalAlignment = XlHAlign.xlHAlignCenter
                    .Cells.VerticalAlignment = XlHAlign.xlHAlignCenter
                    .Range("A3", "Q4").Font.Bold = True

                    .Range("B1").RowHeight = 80
                    ' Same title as in prints, except that stName takes the place of stWmocode.
                    .Range("B1").Value = GetMsgByCode_Lang("_0138", GetRegKey("Software\Lordabex\AWS\Config", "language")) & vbNewLine & _
                                            GetMsgByCode_Lang("_0142", GetRegKey("Software\Lordabex\AWS\Config", "language")) & stProvince & vbNewLine & _
                                            GetMsgByCode_Lang("_0119", GetRegKey("Software\Lordabex\AWS\Config", "language")) & stName & _
                                            GetMsgByCode_Lang("_0160", GetRegKey("Software\Lordabex\AWS\Config", "language")) & cmbMonth.SelectedItem.ToString & _
                                            GetMsgByCode_Lang("_0141", GetRegKey("Software\Lordabex\AWS\Config", "language")) & cmbYear.SelectedItem.ToString

                    .Range("B3").ColumnWidth = 5
                    .Range("I3").ColumnWidth = 5
                    .Range("J3").ColumnWidth = 5
                    .Range("C3").ColumnWidth = 5
                    .Range("D3").ColumnWidth = 5
                    .Range("E3").ColumnWidth = 5
                    .Range("F3").ColumnWidth = 5
                    .Range("G3").ColumnWidth = 5
                    .Range("H3").ColumnWidth = 5
                    .Range("A3").ColumnWidth = 7
                    '
                    ' Add table headers going cell by cell.
                    '
                    .Range("A1", "J1").MergeCells = True

                    .Range("B3", "D3").MergeCells = True
                    .Range("E3", "G3").MergeCells = True
                    .Range("I3", "J3").MergeCells = True
                    .Range("A3", "A4").MergeCells = True
                    .Range("H3", "J3").MergeCells = True
                    .Cells(3, 1) = GetMsgByCode_Lang("_0143", GetRegKey("Software\Lordabex\AWS\Config", "language"))
                    ' Same prefill with '-' as in prints. The fill loop below overwrites only the
                    ' cells of days that have non-null data.
                    .Range("B5", "J35").Value = "-"


                    .Cells(3, 2) = "15:00 Z"
                    .Cells(3, 5) = "09:00 Z"
                    .Cells(3, 8) = "03:00 Z "

                    .Cells(4, 2) = "T Dry"
                    .Cells(4, 3) = "QFF"
                    .Cells(4, 4) = "QFE"


                    .Cells(4, 5) = "T Dry"
                    .Cells(4, 6) = "QFF"
                    .Cells(4, 7) = "QFE"


                    .Cells(4, 8) = "T Dry"
                    .Cells(4, 9) = "QFF"
                    .Cells(4, 10) = "QFE"
                    For i = 1 To 31
                        .Cells(i + 4, 1) = i
                    Next i
                    .Range("A3", "J37").Cells.Borders.LineStyle = XlLineStyle.xlDash


                    .Range("A3", "J37").Cells.BorderAround(XlLineStyle.xlDouble, XlBorderWeight.xlThick, _
                    XlColorIndex.xlColorIndexAutomatic, Missing.Value)
                End With

                Dim mon As Integer = cmbMonth.SelectedIndex + 1
                Dim yr As Integer = CInt(cmbYear.SelectedItem)

                ' Clears rows left from an earlier report in the same form. On the first click the
                ' field is still Nothing, so Rows throws and the empty Catch lets the method go on
                ' to the query.
                Try
                    tblSensors_Main_Ref.Rows.Clear()
                Catch ex As Exception

                End Try

                ' Same query as in prints, using the month and year taken from the combo boxes.
                DatabaseLayer.tblDailyMonthlyReport(tblSensors_Main_Ref, stWmocode, mon, yr)

                Try
                    If tblSensors_Main_Ref.Rows.Count > 0 Then
                        ProgressBar1.Maximum = tblSensors_Main_Ref.Rows.Count - 1
                        ProgressBar1.Visible = True
                        ' Uses the same column map, rounding and per-row error handling as the
                        ' loop in prints.
                        For i As Integer = 0 To tblSensors_Main_Ref.Rows.Count - 1

                            ProgressBar1.Value = i

                            Try
                                If Not IsDBNull(tblSensors_Main_Ref.Rows(i)("Temperature15")) Then


                                    worksheet.Cells(tblSensors_Main_Ref.Rows(i)("day") + 4, 2) = tblSensors_Main_Ref.Rows(i)("Temperature15")
                                End If

                                If Not IsDBNull(tblSensors_Main_Ref.Rows(i)("Temperature09")) Then


                                    worksheet.Cells(tblSensors_Main_Ref.Rows(i)("day") + 4, 5) = tblSensors_Main_Ref.Rows(i)("Temperature09")
                                End If

                                If Not IsDBNull(tblSensors_Main_Ref.Rows(i)("Temperature03")) Then


                                    worksheet.Cells(tblSensors_Main_Ref.Rows(i)("day") + 4, 8) = tblSensors_Main_Ref.Rows(i)("Temperature03")
                                End If
                                If Not IsDBNull(tblSensors_Main_Ref.Rows(i)("QFF15")) Then
                                    worksheet.Cells(tblSensors_Main_Ref.Rows(i)("day") + 4, 3) = Math.Round(tblSensors_Main_Ref.Rows(i)("QFF15"), 1)
                                End If
                                If Not IsDBNull(tblSensors_Main_Ref.Rows(i)("QFF09")) Then
                                    worksheet.Cells(tblSensors_Main_Ref.Rows(i)("day") + 4, 6) = Math.Round(tblSensors_Main_Ref.Rows(i)("QFF09"), 1)
                                End If
                                If Not IsDBNull(tblSensors_Main_Ref.Rows(i)("QFF03")) Then
                                    worksheet.Cells(tblSensors_Main_Ref.Rows(i)("day") + 4, 9) = Math.Round(tblSensors_Main_Ref.Rows(i)("QFF03"), 1)
                                End If
                                If Not IsDBNull(tblSensors_Main_Ref.Rows(i)("AirPressure15")) Then
                                    worksheet.Cells(tblSensors_Main_Ref.Rows(i)("day") + 4, 4) = Math.Round(tblSensors_Main_Ref.Rows(i)("AirPressure15"))
                                End If
                                If Not IsDBNull(tblSensors_Main_Ref.Rows(i)("AirPressure09")) Then
                                    worksheet.Cells(tblSensors_Main_Ref.Rows(i)("day") + 4, 7) = Math.Round(tblSensors_Main_Ref.Rows(i)("AirPressure09"))
                                End If
                                If Not IsDBNull(tblSensors_Main_Ref.Rows(i)("AirPressure03")) Then
                                    worksheet.Cells(tblSensors_Main_Ref.Rows(i)("day") + 4, 10) = Math.Round(tblSensors_Main_Ref.Rows(i)("AirPressure03"))
                                End If

                            Catch ex As Exception

                            End Try


                        Next

                    End If

                Catch ex As Exception

                End Try


                worksheet.Cells(36, 1) = GetMsgByCode_Lang("_0133", GetRegKey("Software\Lordabex\AWS\Config", "language"))
                worksheet.Cells(37, 1) = GetMsgByCode_Lang("_0132", GetRegKey("Software\Lordabex\AWS\Config", "language"))

                Dim str As String = "B" & CStr(37)
                ' Sum and average rows are computed, checked against the ±99999 range and rounded
                ' exactly as in prints: one decimal for B to D, whole numbers for E to J.
                worksheet.Range("B36").Formula = "=SUM(B5:B35)"
                Dim val As Single = worksheet.Range("B36").Value
                If val > 99999 Or val < -99999 Then
                    worksheet.Range("B36").Value = "-"
                Else

                    worksheet.Range("B36").Value = Math.Round(val, 1)
                End If

                worksheet.Range("B37").Formula = "=AVERAGE(B5:B35)"
                val = worksheet.Range("B37").Value
                If val > 99999 Or val < -99999 Then
                    worksheet.Range("B37").Value = "-"
                Else

                    worksheet.Range("B37").Value = Math.Round(val, 1)
                End If

                worksheet.Range("C36").Formula = "=SUM(C5:C35)"
                val = worksheet.Range("C36").Value
                If val > 99999 Or val < -99999 Then
                    worksheet.Range("C36").Value = "-"
                Else

                    worksheet.Range("C36").Value = Math.Round(val, 1)
                End If

                worksheet.Range("C37").Formula = "=AVERAGE(C5:C35)"
                val = worksheet.Range("C37").Value
                If val > 99999 Or val < -99999 Then
                    worksheet.Range("C37").Value = "-"
                Else

                    worksheet.Range("C37").Value = Math.Round(val, 1)
                End If

                worksheet.Range("D36").Formula = "=SUM(D5:D35)"
                val = worksheet.Range("D36").Value
                If val > 99999 Or val < -99999 Then
                    worksheet.Range("D36").Value = "-"
                Else

                    worksheet.Range("D36").Value = Math.Round(val, 1)
                End If

                worksheet.Range("D37").Formula = "=AVERAGE(D5:D35)"
                val = worksheet.Range("D37").Value
                If val > 99999 Or val < -99999 Then
                    worksheet.Range("D37").Value = "-"
                Else

                    worksheet.Range("D37").Value = Math.Round(val, 1)
                End If


                worksheet.Range("E36").Formula = "=SUM(E5:E35)"
                val = worksheet.Range("E36").Value
                If val > 99999 Or val < -99999 Then
                    worksheet.Range("E36").Value = "-"
                Else

                    worksheet.Range("E36").Value = Math.Round(val)
                End If

                worksheet.Range("E37").Formula = "=AVERAGE(E5:E35)"
                val = worksheet.Range("E37").Value
                If val > 99999 Or val < -99999 Then
                    worksheet.Range("E37").Value = "-"
                Else

                    worksheet.Range("E37").Value = Math.Round(val)
                End If

                worksheet.Range("F36").Formula = "=SUM(F5:F35)"
                val = worksheet.Range("F36").Value
                If val > 99999 Or val < -99999 Then
                    worksheet.Range("F36").Value = "-"
                Else

                    worksheet.Range("F36").Value = Math.Round(val)
                End If

                worksheet.Range("F37").Formula = "=AVERAGE(F5:F35)"
                val = worksheet.Range("F37").Value
                If val > 99999 Or val < -99999 Then
                    worksheet.Range("F37").Value = "-"
                Else

                    worksheet.Range("F37").Value = Math.Round(val)
                End If

                worksheet.Range("G36").Formula = "=SUM(G5:G35)"
                val = worksheet.Range("G36").Value
                If val > 99999 Or val < -99999 Then
                    worksheet.Range("G36").Value = "-"
                Else

                    worksheet.Range("G36").Value = Math.Round(val)
                End If

                worksheet.Range("G37").Formula = "=AVERAGE(G5:G35)"
                val = worksheet.Range("G37").Value
                If val > 99999 Or val < -99999 Then
                    worksheet.Range("G37").Value = "-"
                Else

                    worksheet.Range("G37").Value = Math.Round(val)
                End If

                worksheet.Range("H36").Formula = "=SUM(H5:H35)"
                val = worksheet.Range("H36").Value
                If val > 99999 Or val < -99999 Then
                    worksheet.Range("H36").Value = "-"
                Else

                    worksheet.Range("H36").Value = Math.Round(val)
                End If

                worksheet.Range("H37").Formula = "=AVERAGE(H5:H35)"
                val = worksheet.Range("H37").Value
                If val > 99999 Or val < -99999 Then
                    worksheet.Range("H37").Value = "-"
                Else

                    worksheet.Range("H37").Value = Math.Round(val)
                End If

                worksheet.Range("I36").Formula = "=SUM(I5:I35)"
                val = worksheet.Range("I36").Value
                If val > 99999 Or val < -99999 Then
                    worksheet.Range("I36").Value = "-"
                Else

                    worksheet.Range("I36").Value = Math.Round(val)
                End If

                worksheet.Range("I37").Formula = "=AVERAGE(I5:I35)"
                val = worksheet.Range("I37").Value
                If val > 99999 Or val < -99999 Then
                    worksheet.Range("I37").Value = "-"
                Else

                    worksheet.Range("I37").Value = Math.Round(val)
                End If

                worksheet.Range("J36").Formula = "=SUM(J5:J35)"
                val = worksheet.Range("J36").Value
                If val > 99999 Or val < -99999 Then
                    worksheet.Range("J36").Value = "-"
                Else

                    worksheet.Range("J36").Value = Math.Round(val)
                End If

                worksheet.Range("J37").Formula = "=AVERAGE(J5:J35)"
                val = worksheet.Range("J37").Value
                If val > 99999 Or val < -99999 Then
                    worksheet.Range("J37").Value = "-"
                Else

                    worksheet.Range("J37").Value = Math.Round(val)
                End If

                ' Excel is shown only after every cell is written. If an exception reaches the
                ' Catch first, this line is skipped and the Catch closes the workbook and quits
                ' the instance.
                objApp_Late.Visible = True
            Catch ex As Exception
                ' Shows the localized failure message, then closes the half-built workbook without
                ' saving and quits the hidden instance, so no invisible Excel process is left
                ' running. Errors from this cleanup are ignored.
                MsgBox(GetMsgByCode_Lang("_0135", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information, GetMsgByCode_Lang("_0136", GetRegKey("Software\Lordabex\AWS\Config", "language")))
                Try
                    objBook.Close(False)
                    objApp_Late.Quit()
                Catch ex2 As Exception

                End Try

            End Try

            ' Runs after either path. On success, Excel is left open and visible with the finished
            ' report.
            ProgressBar1.Visible = False


        End If

    End Sub
    ''' <summary>
    ''' Maps an English month name to its two-digit number, so 'March' gives '03'. Trim removes
    ''' surrounding spaces, and Option Compare Text makes the match case-insensitive, so ' march '
    ''' also gives '03'.
    ''' </summary>
    Function GetMonth(ByVal dates As String) As String
        Dim str As String
        Select Case Trim(dates)
            Case "January"
                str = "01"
            Case "February"
                str = "02"
            Case "March"
                str = "03"
            Case "April"
                str = "04"
            Case "May"
                str = "05"
            Case "June"
                str = "06"
            Case "July"
                str = "07"
            Case "August"
                str = "08"
            Case "September"
                str = "09"
            Case "October"
                str = "10"
            Case "November"
                str = "11"
            Case "December"
                str = "12"
            ' An unrecognized name leaves str unassigned, so the function returns Nothing.
            Case Else

        End Select
        Return str
    End Function



    ''' <summary>
    ''' Sets the form's texts from the registry language, then preselects January and the current
    ''' year. Both report methods read these selections without further checks.
    ''' </summary>
    Private Sub frmPressuretemperatureReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Only the value English selects the English texts, compared case-insensitively under
            ' Option Compare Text. Any other returned value selects Farsi. A failure here is
            ' swallowed and leaves whatever texts were already set.
            If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                setToEnglish()

            Else

                setToFarsi()
            End If

        Catch ex As Exception

        End Try

        cmbMonth.SelectedIndex = 0
        ' Selects the current year as a string, which matches list items stored as strings. CInt
        ' in the report methods converts it back to a number.
        cmbYear.SelectedItem = Now.Year.ToString
        ProgressBar1.Visible = False

    End Sub

    ''' <summary>
    ''' Runs prints on a separate thread while this handler waits in a loop. The form keeps
    ''' responding but stays disabled until the preview is closed and prints returns.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Try
            Printthread = New Thread(New ThreadStart(AddressOf prints))
            ' The form is disabled before the thread starts, so neither button can be clicked
            ' while prints uses the shared worksheet field and table.
            Me.Enabled = False
            Printthread.Start()
            ' The loop holds the click handler until prints returns, including the whole time
            ' Excel's print preview is open, while the form keeps processing its messages. This
            ' Catch only sees exceptions from creating and starting the thread; exceptions inside
            ' prints stay on the worker thread.
            Do While Not Printthread.Join(50)
                ' Join(50) waits up to 50 ms and returns True once the thread has finished.
                ' DoEvents between waits lets the form repaint and show the progress bar updates
                ' made by the worker.
                System.Windows.Forms.Application.DoEvents()
            Loop


        Catch ex As Exception

        Finally
            ' Finally re-enables the form even when creating or starting the thread throws.
            Me.Enabled = True
        End Try

    End Sub
    ''' <summary>
    ''' Copies the form title, button texts and label texts from the English resource set. If one
    ''' resource lookup throws, the remaining assignments are skipped and the error is ignored.
    ''' </summary>
    Private Sub setToEnglish()
        Try
            Me.Text = My.Resources.RsrcfrmPressuretemperatureReportEng.text
            btnReport.Text = My.Resources.RsrcfrmPressuretemperatureReportEng.btnReport
            btnPrint.Text = My.Resources.RsrcfrmPressuretemperatureReportEng.btnPrint
            Label1.Text = My.Resources.RsrcfrmPressuretemperatureReportEng.Label1
            Label2.Text = My.Resources.RsrcfrmPressuretemperatureReportEng.Label2
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Same as setToEnglish, but reads from the Farsi resource set.
    ''' </summary>
    Private Sub setToFarsi()
        Try
            Me.Text = My.Resources.RsrcfrmPressuretemperatureReportFarsi.text
            btnReport.Text = My.Resources.RsrcfrmPressuretemperatureReportFarsi.btnReport
            btnPrint.Text = My.Resources.RsrcfrmPressuretemperatureReportFarsi.btnPrint
            Label1.Text = My.Resources.RsrcfrmPressuretemperatureReportFarsi.Label1
            Label2.Text = My.Resources.RsrcfrmPressuretemperatureReportFarsi.Label2
        Catch ex As Exception

        End Try
    End Sub

End Class
