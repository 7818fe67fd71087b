' Builds a daily weather summary sheet in Excel for a Persian-calendar date range, either left
' open for editing or sent to print preview and then closed. Both paths turn the two Persian
' picker dates plus the two time pickers into DateTime values through ShamsiToDate and fill a
' DataTable from the database layer for the code in mdlConfig.stWmocode. They then write a two-row
' header, one sheet row per table row, a totals row and an averages row. The export handler reads
' the controls directly on the UI thread. The print button first copies the control values into
' the print fields, then runs prints on a separate thread and joins it.
Imports System.Globalization
Imports Microsoft.Office.Interop
Public Class frmHaftegiA
    ''' <summary>
    ''' Shared by the export handler and prints. Each one assigns it to the first sheet of its own
    ''' new workbook, so it refers to whichever sheet was created last.
    ''' </summary>
    Dim worksheet As Excel._Worksheet
    ''' <summary>
    ''' Holds the worker thread that btnPrint_Click starts for prints. It is replaced on every
    ''' click.
    ''' </summary>
    Dim Printthread As System.Threading.Thread
    Private tblSensors_Main_Ref As System.Data.DataTable
    Private tblSensors_Main_Ref2 As System.Data.DataTable
    Dim Stationlist As New List(Of String)
    Dim WMOCodelist As New List(Of String)
    Dim StationSelectedIndex As Integer
    ''' <summary>
    ''' Builds the report in a visible Excel instance and leaves the workbook open and unsaved. The
    ''' layout, data placement and formulas match prints, but the range and times come straight from
    ''' the picker controls.
    ''' </summary>
    Private Sub tsbExporttoExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbExporttoExcel.Click
        Dim rowCount As String
        Try
            Dim xlApp As New Excel.Application()
            If xlApp Is Nothing Then
                MsgBox("ERROR: EXCEL couldn't be started!")
                Environment.ExitCode = 0
            Else
                xlApp.Visible = True
                Dim workbooks As Excel.Workbooks = xlApp.Workbooks
                ' The single-worksheet template gives a workbook with one sheet, so Item(1) below
                ' is that sheet.
                Dim workbook As Excel._Workbook = workbooks.Add(Excel.XlWBATemplate.xlWBATWorksheet)
                Dim worksheets As Excel.Sheets = workbook.Worksheets
                worksheet = worksheets.Item(1)
                If (worksheet Is Nothing) Then
                    MsgBox("Can not create worksheet.", MsgBoxStyle.Exclamation)
                Else
                    worksheet.Activate()
                    worksheet.Cells.HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
                    worksheet.Cells.VerticalAlignment = Excel.XlHAlign.xlHAlignCenter
                    ' Indexing the worksheet with two cell names selects the rectangle between
                    ' them. A3:K4 is the two header rows across every report column.
                    worksheet("A3", "K4").Font.Bold = True
                    worksheet("B1").Value = "گزارش از تاریخ  " & ShamsiCalendarPicker1.Text.ToString() & "تا " & ShamsiCalendarPicker2.Text.ToString()

                    worksheet("B3").ColumnWidth = 5
                    worksheet("C3").ColumnWidth = 5
                    worksheet("D3").ColumnWidth = 5
                    worksheet("E3").ColumnWidth = 5
                    worksheet("F3").ColumnWidth = 5
                    worksheet("G3").ColumnWidth = 5
                    worksheet("K3").ColumnWidth = 5
                    worksheet("H3").ColumnWidth = 12
                    worksheet("K3").ColumnWidth = 12
                    worksheet("A3").ColumnWidth = 12
                    ' B1:H1 holds the title. The merges in row 3 group sub-columns under one
                    ' heading: B:D for the three temperature columns, E:G for humidity, and I:J
                    ' for wind speed and direction. A, H and K have no sub-heading, so their
                    ' headings span rows 3 and 4.
                    worksheet("B1", "H1").MergeCells = True
                    worksheet("B3", "D3").MergeCells = True
                    worksheet("E3", "G3").MergeCells = True
                    worksheet("H3", "H4").MergeCells = True
                    worksheet("I3", "J3").MergeCells = True
                    worksheet("K3", "K4").MergeCells = True
                    worksheet("A3", "A4").MergeCells = True


                    worksheet.Cells(3, 1) = "روز"
                    worksheet.Cells(3, 2) = "دما (درجه سانتی گراد )"
                    worksheet.Cells(3, 5) = "رطوبت نسبی (%)"
                    worksheet.Cells(3, 8) = "مجموع بارش"
                    worksheet.Cells(3, 9) = " حداکثر باد (m/s)"
                    worksheet.Cells(3, 11) = "مجموع تابش"

                    worksheet.Cells(4, 2) = "کمینه"
                    worksheet.Cells(4, 3) = "بیشینه"
                    worksheet.Cells(4, 4) = "متوسط"
                    worksheet.Cells(4, 5) = "کمینه"
                    worksheet.Cells(4, 6) = "بیشینه"
                    worksheet.Cells(4, 7) = "متوسط"

                    worksheet.Cells(4, 9) = "سرعت "
                    worksheet.Cells(4, 10) = "سمت"

                    Dim tblDaily_DailyReport_Shamsi As New DataTable

                    ' Only the time of day is taken from the DateTimePicker, because it shows time
                    ' only. The date comes from the Persian picker text. The date is read with the
                    ' Persian calendar whatever the current culture.
                    Dim start As DateTime = ShamsiToDate(ShamsiCalendarPicker1.Text, DateTimePicker1.Value)
                    ' CStr formats these DateTime values with the current culture before they
                    ' reach the database layer. The same text therefore depends on the machine's
                    ' regional settings.
                    Dim stop1 As DateTime = ShamsiToDate(ShamsiCalendarPicker2.Text, DateTimePicker2.Value)
                    With mduMain.DatabaseLayer
                        ' Fills tblDaily_DailyReport_Shamsi in place. The loop below reads the
                        ' columns day, AirTemperatureMin/Max/Avg, HumidityMin/Max/Avg, SunShine,
                        ' RainSum, WDMax and WSMax by name.
                        .tblDaily_DailyReport_Shamsi(tblDaily_DailyReport_Shamsi, CStr(mdlConfig.stWmocode), CStr(start), CStr(stop1))
                    End With

                    ' The + operators run before &, so the row number is added up first. With 7
                    ' table rows this gives "K13": data in rows 5–11, totals in 12 and averages in
                    ' 13. Dashed inner borders and a thick double outline then cover A3 through
                    ' that corner.
                    rowCount = "K" & tblDaily_DailyReport_Shamsi.Rows.Count + 5 + 1
                    worksheet("A3", rowCount).Cells.Borders.LineStyle = Excel.XlLineStyle.xlDash
                    worksheet("A3", rowCount).Cells.BorderAround(Excel.XlLineStyle.xlDouble, Excel.XlBorderWeight.xlThick, Excel.XlColorIndex.xlColorIndexAutomatic)

                    Try
                        ' Table row i goes to sheet row i + 5, directly under the two header rows.
                        ' A missing column name throws here. The empty Catch below swallows it, so
                        ' the sheet keeps whatever was written before the failure.
                        For index = 0 To tblDaily_DailyReport_Shamsi.Rows.Count - 1

                            worksheet.Cells(index + 5, 1) = tblDaily_DailyReport_Shamsi.Rows(index)("day")
                            ' A DBNull value leaves the cell empty instead of writing a value.
                            ' Excel's AVERAGE skips empty cells, so a missing reading does not
                            ' pull the mean toward zero.
                            If (Not IsDBNull(tblDaily_DailyReport_Shamsi.Rows(index)("AirTemperatureMin"))) Then _
                                 worksheet.Cells(index + 5, 2) = tblDaily_DailyReport_Shamsi.Rows(index)("AirTemperatureMin")
                            If (Not IsDBNull(tblDaily_DailyReport_Shamsi.Rows(index)("AirTemperatureMax"))) Then _
                                 worksheet.Cells(index + 5, 3) = tblDaily_DailyReport_Shamsi.Rows(index)("AirTemperatureMax")
                            If (Not IsDBNull(tblDaily_DailyReport_Shamsi.Rows(index)("AirTemperatureAvg"))) Then _
                               worksheet.Cells(index + 5, 4) = tblDaily_DailyReport_Shamsi.Rows(index)("AirTemperatureAvg")
                            If (Not IsDBNull(tblDaily_DailyReport_Shamsi.Rows(index)("HumidityMin"))) Then _
                            worksheet.Cells(index + 5, 5) = tblDaily_DailyReport_Shamsi.Rows(index)("HumidityMin")
                            If (Not IsDBNull(tblDaily_DailyReport_Shamsi.Rows(index)("HumidityMax"))) Then _
                         worksheet.Cells(index + 5, 6) = tblDaily_DailyReport_Shamsi.Rows(index)("HumidityMax")
                            If (Not IsDBNull(tblDaily_DailyReport_Shamsi.Rows(index)("HumidityAvg"))) Then _
                            worksheet.Cells(index + 5, 7) = tblDaily_DailyReport_Shamsi.Rows(index)("HumidityAvg")
                            ' Sunshine goes to column 11 (K) and rain to column 8 (H), matching
                            ' the header positions and not the order of these statements.
                            If (Not IsDBNull(tblDaily_DailyReport_Shamsi.Rows(index)("SunShine"))) Then _
                            worksheet.Cells(index + 5, 11) = tblDaily_DailyReport_Shamsi.Rows(index)("SunShine")
                            If (Not IsDBNull(tblDaily_DailyReport_Shamsi.Rows(index)("RainSum"))) Then _
                            worksheet.Cells(index + 5, 8) = tblDaily_DailyReport_Shamsi.Rows(index)("RainSum")
                            ' Wind direction is rounded to the nearest 10. Math.Round uses
                            ' banker's rounding on the .5 case: 245 becomes 24.5, then 24, then
                            ' 240, while 255 becomes 25.5, then 26, then 260.
                            If (Not IsDBNull(tblDaily_DailyReport_Shamsi.Rows(index)("WDMax"))) Then _
                            worksheet.Cells(index + 5, 10) = Math.Round(tblDaily_DailyReport_Shamsi.Rows(index)("WDMax") / 10) * 10
                            If (Not IsDBNull(tblDaily_DailyReport_Shamsi.Rows(index)("WSMax"))) Then _
                            worksheet.Cells(index + 5, 9) = tblDaily_DailyReport_Shamsi.Rows(index)("WSMax")

                        Next
                        Dim sum As String
                        Dim Avrage As String

                        ' sum and Avrage are Strings that take numbers through implicit
                        ' conversion. Arithmetic on them later converts back to a number. With 7
                        ' rows, sum becomes "12" here, the totals row.
                        sum = tblDaily_DailyReport_Shamsi.Rows.Count + 5
                        worksheet.Cells(sum, 1) = "جمع"
                        worksheet.Cells(sum + 1, 1) = "میانگین"
                        ' sum briefly holds the averages row (13 in the 7-row case). Avrage copies
                        ' it, and sum is then set back to the totals row.
                        sum = CInt(tblDaily_DailyReport_Shamsi.Rows.Count + 5) + 1

                        Avrage = sum.ToString
                        sum = (tblDaily_DailyReport_Shamsi.Rows.Count + 5).ToString
                        ' The text "12" minus 1 converts to 11, giving =SUM(B5:B11). The average
                        ' formula subtracts 2 from "13" and reaches the same last data row,
                        ' =AVERAGE(B5:B11).
                        worksheet("B" & sum).Formula = "=SUM(B5:B" & sum.ToString - 1 & ")"
                        worksheet("B" & Avrage).Formula = "=AVERAGE(B5:B" & Avrage.ToString - 2 & ")"
                        worksheet("C" & sum).Formula = "=SUM(C5:C" & sum.ToString - 1 & ")"
                        worksheet("C" & Avrage).Formula = "=AVERAGE(C5:C" & Avrage.ToString - 2 & ")"
                        worksheet("D" & sum).Formula = "=SUM(D5:D" & sum.ToString - 1 & ")"
                        worksheet("D" & Avrage).Formula = "=AVERAGE(D5:D" & Avrage.ToString - 2 & ")"
                        worksheet("E" & sum).Formula = "=SUM(E5:E" & sum.ToString - 1 & ")"
                        worksheet("E" & Avrage).Formula = "=AVERAGE(E5:E" & Avrage.ToString - 2 & ")"
                        worksheet("F" & sum).Formula = "=SUM(F5:F" & sum.ToString - 1 & ")"
                        worksheet("F" & Avrage).Formula = "=AVERAGE(F5:F" & Avrage.ToString - 2 & ")"
                        worksheet("G" & sum).Formula = "=SUM(G5:G" & sum.ToString - 1 & ")"
                        worksheet("G" & Avrage).Formula = "=AVERAGE(G5:G" & Avrage.ToString - 2 & ")"
                        worksheet("K" & sum).Formula = "=SUM(K5:K" & sum.ToString - 1 & ")"
                        worksheet("H" & sum).Formula = "=SUM(H5:H" & sum.ToString - 1 & ")"
                        worksheet("I" & Avrage).Formula = "=AVERAGE(I5:I" & Avrage.ToString - 2 & ")"
                        worksheet("J" & Avrage).Formula = "=AVERAGE(J5:J" & Avrage.ToString - 2 & ")"
                        worksheet("K" & Avrage).Interior.ColorIndex = 15
                        worksheet("H" & Avrage).Interior.ColorIndex = 15
                        worksheet("I" & sum).Interior.ColorIndex = 15
                        worksheet("J" & sum).Interior.ColorIndex = 15

                    Catch ex As Exception

                    End Try
                End If
            End If
        Catch ex As Exception
            ' Reached when Excel cannot be created through COM, or when ShamsiToDate throws on
            ' picker text that is not three numeric parts forming a valid Persian date.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Snapshot of the picker values, taken by btnPrint_Click on the UI thread before prints
    ''' starts. prints reads these fields instead of the WinForms controls, because those belong to
    ''' the UI thread.
    ''' </summary>
    Private printFromText As String
    Private printToText As String
    Private printFromTime As DateTime
    Private printToTime As DateTime

    ''' <summary>
    ''' Expects text shaped like year/month/day in the Persian calendar, for example the zero-padded
    ''' form set on form load. PersianCalendar.ToDateTime converts it to a Gregorian DateTime,
    ''' taking the hour, minute and second from time and setting milliseconds to 0. Fewer than three
    ''' parts, non-numeric parts or an out-of-range day throw to the caller.
    ''' </summary>
    Private Function ShamsiToDate(ByVal shamsi As String, ByVal time As DateTime) As DateTime
        Dim parts() As String = shamsi.Trim().Split("/"c)
        Dim cal As New PersianCalendar
        Return cal.ToDateTime(CInt(parts(0)), CInt(parts(1)), CInt(parts(2)), time.Hour, time.Minute, time.Second, 0)
    End Function
    ''' <summary>
    ''' Runs on the worker thread started by btnPrint_Click. It builds the same sheet as
    ''' tsbExporttoExcel_Click from the snapshot fields, then shows print preview and shuts Excel
    ''' down.
    ''' </summary>
    Sub prints()
        Dim rowCount As String
        Try
            Dim xlApp As New Excel.Application()
            If xlApp Is Nothing Then
                MsgBox("ERROR: EXCEL couldn't be started!")
                Environment.ExitCode = 0
            Else
                xlApp.Visible = True
                Dim workbooks As Excel.Workbooks = xlApp.Workbooks
                Dim workbook As Excel._Workbook = workbooks.Add(Excel.XlWBATemplate.xlWBATWorksheet)
                Dim worksheets As Excel.Sheets = workbook.Worksheets
                worksheet = worksheets.Item(1)
                If (worksheet Is Nothing) Then
                    MsgBox("Can not create worksheet.", MsgBoxStyle.Exclamation)
                Else
                    worksheet.Activate()
                    worksheet.Cells.HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
                    worksheet.Cells.VerticalAlignment = Excel.XlHAlign.xlHAlignCenter
                    worksheet("A3", "K4").Font.Bold = True
                    worksheet("B1").Value = "گزارش از تاریخ  " & printFromText & "تا " & printToText

                    worksheet("B3").ColumnWidth = 5
                    worksheet("C3").ColumnWidth = 5
                    worksheet("D3").ColumnWidth = 5
                    worksheet("E3").ColumnWidth = 5
                    worksheet("F3").ColumnWidth = 5
                    worksheet("G3").ColumnWidth = 5
                    worksheet("K3").ColumnWidth = 5
                    worksheet("H3").ColumnWidth = 12
                    worksheet("K3").ColumnWidth = 12
                    worksheet("A3").ColumnWidth = 12
                    worksheet("B1", "H1").MergeCells = True
                    worksheet("B3", "D3").MergeCells = True
                    worksheet("E3", "G3").MergeCells = True
                    worksheet("H3", "H4").MergeCells = True
                    worksheet("I3", "J3").MergeCells = True
                    worksheet("K3", "K4").MergeCells = True
                    worksheet("A3", "A4").MergeCells = True


                    worksheet.Cells(3, 1) = "روز"
                    worksheet.Cells(3, 2) = "دما (درجه سانتی گراد )"
                    worksheet.Cells(3, 5) = "رطوبت نسبی (%)"
                    worksheet.Cells(3, 8) = "مجموع بارش"
                    worksheet.Cells(3, 9) = " حداکثر باد (m/s)"
                    worksheet.Cells(3, 11) = "مجموع تابش"

                    worksheet.Cells(4, 2) = "کمینه"
                    worksheet.Cells(4, 3) = "بیشینه"
                    worksheet.Cells(4, 4) = "متوسط"
                    worksheet.Cells(4, 5) = "کمینه"
                    worksheet.Cells(4, 6) = "بیشینه"
                    worksheet.Cells(4, 7) = "متوسط"

                    worksheet.Cells(4, 9) = "سرعت "
                    worksheet.Cells(4, 10) = "سمت"

                    Dim tblDaily_DailyReport_Shamsi As New DataTable

                    ' Uses the snapshot taken on the UI thread and does not read the picker
                    ' controls.
                    Dim start As DateTime = ShamsiToDate(printFromText, printFromTime)
                    Dim stop1 As DateTime = ShamsiToDate(printToText, printToTime)
                    With mduMain.DatabaseLayer
                        .tblDaily_DailyReport_Shamsi(tblDaily_DailyReport_Shamsi, CStr(mdlConfig.stWmocode), CStr(start), CStr(stop1))
                    End With

                    ' Same row arithmetic as the export: data from row 5, totals at count + 5,
                    ' averages at count + 6. With 0 rows the totals land in row 5 and the averages
                    ' in row 6.
                    rowCount = "K" & tblDaily_DailyReport_Shamsi.Rows.Count + 5 + 1
                    worksheet("A3", rowCount).Cells.Borders.LineStyle = Excel.XlLineStyle.xlDash
                    worksheet("A3", rowCount).Cells.BorderAround(Excel.XlLineStyle.xlDouble, Excel.XlBorderWeight.xlThick, Excel.XlColorIndex.xlColorIndexAutomatic)

                    Try
                        For index = 0 To tblDaily_DailyReport_Shamsi.Rows.Count - 1

                            worksheet.Cells(index + 5, 1) = tblDaily_DailyReport_Shamsi.Rows(index)("day")
                            If (Not IsDBNull(tblDaily_DailyReport_Shamsi.Rows(index)("AirTemperatureMin"))) Then _
                                 worksheet.Cells(index + 5, 2) = tblDaily_DailyReport_Shamsi.Rows(index)("AirTemperatureMin")
                            If (Not IsDBNull(tblDaily_DailyReport_Shamsi.Rows(index)("AirTemperatureMax"))) Then _
                                 worksheet.Cells(index + 5, 3) = tblDaily_DailyReport_Shamsi.Rows(index)("AirTemperatureMax")
                            If (Not IsDBNull(tblDaily_DailyReport_Shamsi.Rows(index)("AirTemperatureAvg"))) Then _
                               worksheet.Cells(index + 5, 4) = tblDaily_DailyReport_Shamsi.Rows(index)("AirTemperatureAvg")
                            If (Not IsDBNull(tblDaily_DailyReport_Shamsi.Rows(index)("HumidityMin"))) Then _
                            worksheet.Cells(index + 5, 5) = tblDaily_DailyReport_Shamsi.Rows(index)("HumidityMin")
                            If (Not IsDBNull(tblDaily_DailyReport_Shamsi.Rows(index)("HumidityMax"))) Then _
                         worksheet.Cells(index + 5, 6) = tblDaily_DailyReport_Shamsi.Rows(index)("HumidityMax")
                            If (Not IsDBNull(tblDaily_DailyReport_Shamsi.Rows(index)("HumidityAvg"))) Then _
                            worksheet.Cells(index + 5, 7) = tblDaily_DailyReport_Shamsi.Rows(index)("HumidityAvg")
                            If (Not IsDBNull(tblDaily_DailyReport_Shamsi.Rows(index)("SunShine"))) Then _
                            worksheet.Cells(index + 5, 11) = tblDaily_DailyReport_Shamsi.Rows(index)("SunShine")
                            If (Not IsDBNull(tblDaily_DailyReport_Shamsi.Rows(index)("RainSum"))) Then _
                            worksheet.Cells(index + 5, 8) = tblDaily_DailyReport_Shamsi.Rows(index)("RainSum")
                            If (Not IsDBNull(tblDaily_DailyReport_Shamsi.Rows(index)("WDMax"))) Then _
                            worksheet.Cells(index + 5, 10) = Math.Round(tblDaily_DailyReport_Shamsi.Rows(index)("WDMax") / 10) * 10
                            If (Not IsDBNull(tblDaily_DailyReport_Shamsi.Rows(index)("WSMax"))) Then _
                            worksheet.Cells(index + 5, 9) = tblDaily_DailyReport_Shamsi.Rows(index)("WSMax")

                        Next
                        Dim sum As String
                        Dim Avrage As String

                        sum = tblDaily_DailyReport_Shamsi.Rows.Count + 5
                        worksheet.Cells(sum, 1) = "جمع"
                        worksheet.Cells(sum + 1, 1) = "میانگین"
                        sum = CInt(tblDaily_DailyReport_Shamsi.Rows.Count + 5) + 1

                        Avrage = sum.ToString
                        sum = (tblDaily_DailyReport_Shamsi.Rows.Count + 5).ToString
                        worksheet("B" & sum).Formula = "=SUM(B5:B" & sum.ToString - 1 & ")"
                        worksheet("B" & Avrage).Formula = "=AVERAGE(B5:B" & Avrage.ToString - 2 & ")"
                        worksheet("C" & sum).Formula = "=SUM(C5:C" & sum.ToString - 1 & ")"
                        worksheet("C" & Avrage).Formula = "=AVERAGE(C5:C" & Avrage.ToString - 2 & ")"
                        worksheet("D" & sum).Formula = "=SUM(D5:D" & sum.ToString - 1 & ")"
                        worksheet("D" & Avrage).Formula = "=AVERAGE(D5:D" & Avrage.ToString - 2 & ")"
                        worksheet("E" & sum).Formula = "=SUM(E5:E" & sum.ToString - 1 & ")"
                        worksheet("E" & Avrage).Formula = "=AVERAGE(E5:E" & Avrage.ToString - 2 & ")"
                        worksheet("F" & sum).Formula = "=SUM(F5:F" & sum.ToString - 1 & ")"
                        worksheet("F" & Avrage).Formula = "=AVERAGE(F5:F" & Avrage.ToString - 2 & ")"
                        worksheet("G" & sum).Formula = "=SUM(G5:G" & sum.ToString - 1 & ")"
                        worksheet("G" & Avrage).Formula = "=AVERAGE(G5:G" & Avrage.ToString - 2 & ")"
                        worksheet("K" & sum).Formula = "=SUM(K5:K" & sum.ToString - 1 & ")"
                        worksheet("H" & sum).Formula = "=SUM(H5:H" & sum.ToString - 1 & ")"
                        worksheet("I" & Avrage).Formula = "=AVERAGE(I5:I" & Avrage.ToString - 2 & ")"
                        worksheet("J" & Avrage).Formula = "=AVERAGE(J5:J" & Avrage.ToString - 2 & ")"
                        worksheet("K" & Avrage).Interior.ColorIndex = 15
                        worksheet("H" & Avrage).Interior.ColorIndex = 15
                        worksheet("I" & sum).Interior.ColorIndex = 15
                        worksheet("J" & sum).Interior.ColorIndex = 15

                    Catch ex As Exception

                    End Try
                    ' PrintPreview blocks until the user closes the preview. Excel is then hidden,
                    ' its workbook closed unsaved, and Excel quit.
                    Try
                        xlApp.Visible = True
                        ' Runs only after the data and formulas are written, so the preview shows
                        ' the complete sheet.
                        worksheet.PrintPreview()
                        xlApp.Visible = False
                        ' Passing False closes the workbook without saving and without asking the
                        ' user.
                        workbook.Close(False)
                        xlApp.Quit()
                        ' Releases the interop reference to the application object once Excel has
                        ' been told to quit.
                        System.Runtime.InteropServices.Marshal.ReleaseComObject(xlApp)
                    Catch ex As Exception

                    End Try
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub
    ''' <summary>
    ''' The four values are copied before the thread starts so that prints has them without touching
    ''' controls. Join then blocks the UI thread until prints returns, which includes the time the
    ''' preview stays open, so the form does not respond until then.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Try
            printFromText = ShamsiCalendarPicker1.Text
            printToText = ShamsiCalendarPicker2.Text
            printFromTime = DateTimePicker1.Value
            printToTime = DateTimePicker2.Value
            Printthread = New System.Threading.Thread(AddressOf prints)
            Printthread.Start()
            Printthread.Join()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Sets both pickers to today's Persian date, giving a single-day range by default.
    ''' </summary>
    Private Sub frmHaftegiA_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim MyCal As New PersianCalendar

        ' Month and day are padded to two digits, so the text splits into the three numeric parts
        ' that ShamsiToDate needs.
        ShamsiCalendarPicker1.Text = MyCal.GetYear(Now).ToString & "/" & MyCal.GetMonth(Now).ToString("00") & "/" & MyCal.GetDayOfMonth(Now).ToString("00")
        ShamsiCalendarPicker2.Text = MyCal.GetYear(Now).ToString & "/" & MyCal.GetMonth(Now).ToString("00") & "/" & MyCal.GetDayOfMonth(Now).ToString("00")
    End Sub
End Class
