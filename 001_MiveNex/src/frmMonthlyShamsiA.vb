' Builds a month-long daily report in a new Excel worksheet from the rows that
' mduMain.DatabaseLayer.tblDailyMonthlyReport_Shamsi returns for stWMOCode and the month and year
' chosen in cmbMonth and cmbYear. The Load handler preselects both lists. btnReport_Click then
' builds the sheet on the form's thread, leaves that Excel window open and enables btnPrint.
' btnPrint_Click starts prints on a new Printthread, which builds the same layout in a separate
' Excel instance, reads the two lists back through Invoke, shows the print preview and quits that
' instance. The grid is fixed: header rows 3 and 4, one row per day in rows 5 to 35, and summary
' rows 36 to 38. Option Compare Text makes string comparisons in this file, such as the Select
' Case in GetMonth, compare as text rather than as binary values.
Option Compare Text
Public Class frmMonthlyShamsiA

    Dim tblSensors_Main_Ref As DataTable
    Dim tblSensors_Main_wind As DataTable
    Dim tblSensors_Main_windD As DataTable
    Dim dt3 As Date
    Dim dt4 As Date
    Dim dt As String
    Dim dt2 As String
    ''' <summary>
    ''' Used by btnReport_Click, which points it at its own new sheet before writing. prints keeps
    ''' its sheet in a local of the same name.
    ''' </summary>
    Dim worksheet As Microsoft.Office.Interop.Excel._Worksheet

    ''' <summary>
    ''' Holds the thread most recently started by btnPrint_Click. Each click assigns a new thread,
    ''' so earlier threads keep running with no reference left here.
    ''' </summary>
    Dim Printthread As Threading.Thread
    ''' <summary>
    ''' Builds a new workbook with the same layout and data as btnReport_Click, then opens its print
    ''' preview. Any layout change has to be made in both methods. It runs on Printthread, and
    ''' errors in the fill are logged and shown with message _0135.
    ''' </summary>
    Public Sub prints()
        ' Each call starts its own Excel instance, separate from the one btnReport_Click opened,
        ' so the close and quit at the end affect only this preview's workbook.
        Dim application As New Microsoft.Office.Interop.Excel.Application()
        If application Is Nothing Then
            MsgBox("ERROR: EXCEL couldn't be started!")
            Environment.[Exit](0)
        End If

        ' The workbook and its collections are kept in locals so that the closing steps after the
        ' fill, outside the first Try, can still reach them.
        Dim workbook As Microsoft.Office.Interop.Excel._Workbook
        Dim workbooks As Microsoft.Office.Interop.Excel.Workbooks
        Dim worksheets As Microsoft.Office.Interop.Excel.Sheets

        ' Excel stays visible while the sheet is filled, so the user watches the cells appear.
        application.Visible = True
        workbooks = application.Workbooks
        ' xlWBATWorksheet creates a workbook with a single worksheet, which is why Item(1) below
        ' is the sheet that gets used.
        workbook = workbooks.Add(Microsoft.Office.Interop.Excel.XlWBATemplate.xlWBATWorksheet)
        worksheets = workbook.Worksheets
        ' This local shadows the worksheet field, so this thread writes only to its own sheet and
        ' never to the one btnReport_Click stored.
        Dim worksheet As Microsoft.Office.Interop.Excel._Worksheet = CType(worksheets.Item(1), Microsoft.Office.Interop.Excel.Worksheet)

        If worksheet Is Nothing Then
            MsgBox("Can not create worksheet.", MsgBoxStyle.Exclamation)
            Return
        End If
        worksheet.Activate()
        Try


            worksheet.Cells.HorizontalAlignment = 3
            worksheet.Cells.VerticalAlignment = 3
            ' Rows 3 and 4 together form the two-row header across columns A to Z, so they are
            ' made bold as one range.
            worksheet.Range("A3", "Z4").Font.Bold = True

            ' Both lists need a selected item. Without one, ToString throws and the outer Catch
            ' ends the fill with a logged message. The lists are read on the form's thread.
            Dim monthItem As Object = Me.Invoke(New Func(Of Object)(Function() cmbMonth.SelectedItem))
            Dim yearItem As Object = Me.Invoke(New Func(Of Object)(Function() cmbYear.SelectedItem))
            ' The index, not the item text, decides which month is queried. The item text only
            ' appears in the title.
            Dim monthIndex As Integer = CInt(Me.Invoke(New Func(Of Object)(Function() cmbMonth.SelectedIndex)))
            ' The title goes into B1, which is merged with C1 to H1 below, so the text spans those
            ' seven columns.
            worksheet.Range("B1").Value = "گزارش برای ماه " & monthItem.ToString & "و سال" & yearItem.ToString
            ' The narrow columns B to G hold the six sub-columns under the two grouped headings. K
            ' is set twice, and the later width, 6, is the one that stays.
            worksheet.Range("B3").ColumnWidth = 5
            worksheet.Range("C3").ColumnWidth = 5
            worksheet.Range("D3").ColumnWidth = 5
            worksheet.Range("E3").ColumnWidth = 5
            worksheet.Range("F3").ColumnWidth = 5
            worksheet.Range("G3").ColumnWidth = 5
            worksheet.Range("K3").ColumnWidth = 5
            worksheet.Range("H3").ColumnWidth = 12
            worksheet.Range("K3").ColumnWidth = 6
            worksheet.Range("A3").ColumnWidth = 7

            ' RowHeight applies to all of row 3 whatever column is named, so these four lines set
            ' the same row. The final value, 45, is the height that stays and leaves room for the
            ' two-line headings built with vbCrLf.
            worksheet.Range("S3").RowHeight = 30
            worksheet.Range("S3").RowHeight = 30
            worksheet.Range("T3").RowHeight = 45
            worksheet.Range("U3").RowHeight = 45

            ' In row 3, B:D, E:G, I:J and M:Q are group headings whose sub-headings go into row 4.
            ' A, H, K, L and R to Z are merged down through row 4 as single headings. Only the
            ' top-left cell of a merged area shows a value, which is why every heading is written
            ' to row 3 at the first column of its area.
            worksheet.Range("B1", "H1").MergeCells = True
            worksheet.Range("B3", "D3").MergeCells = True
            worksheet.Range("E3", "G3").MergeCells = True
            worksheet.Range("H3", "H4").MergeCells = True
            worksheet.Range("I3", "J3").MergeCells = True
            worksheet.Range("K3", "K4").MergeCells = True
            worksheet.Range("A3", "A4").MergeCells = True
            worksheet.Range("L3", "L4").MergeCells = True
            worksheet.Range("M3", "Q3").MergeCells = True
            worksheet.Range("R3", "R4").MergeCells = True
            worksheet.Range("S3", "S4").MergeCells = True
            worksheet.Range("T3", "T4").MergeCells = True
            worksheet.Range("U3", "U4").MergeCells = True
            worksheet.Range("V3", "V4").MergeCells = True
            worksheet.Range("W3", "W4").MergeCells = True
            worksheet.Range("X3", "X4").MergeCells = True
            worksheet.Range("Y3", "Y4").MergeCells = True
            worksheet.Range("Z3", "Z4").MergeCells = True


            ' Heading text comes from GetMsgByCode_Lang, with the language value fetched again by
            ' GetRegKey on every call. The remaining headings are fixed strings.
            worksheet.Cells(3, 1) = GetMsgByCode_Lang("_0143", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            ' Every day cell B5:Z35 starts as "-". The loop below overwrites only cells whose
            ' database value is not null, so a missing reading or a missing day shows a dash.
            ' Excel's SUM, AVERAGE, MIN and MAX skip text inside a range, so the dashes never
            ' count as values in rows 36 to 38.
            worksheet.Range("B5", "Z35").Value = "-"

            worksheet.Cells(3, 2) = GetMsgByCode_Lang("_0121", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            worksheet.Cells(3, 5) = GetMsgByCode_Lang("_0122", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            worksheet.Cells(3, 8) = GetMsgByCode_Lang("_0123", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            worksheet.Cells(3, 9) = GetMsgByCode_Lang("_0124", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            worksheet.Cells(3, 11) = GetMsgByCode_Lang("_0125", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            worksheet.Cells(3, 12) = GetMsgByCode_Lang("_0148", GetRegKey("Software\Lordabex\AWS\Config", "language")) & vbCrLf & "C"
            worksheet.Cells(3, 13) = "دمای اعماق مختلف خاک"
            worksheet.Cells(3, 18) = "ساعت آفتابی"
            worksheet.Cells(3, 19) = GetMsgByCode_Lang("_0128", GetRegKey("Software\Lordabex\AWS\Config", "language")) & vbCrLf & "QFE"
            worksheet.Cells(3, 20) = "سرعت باد" & vbCrLf & "غالب"
            worksheet.Cells(3, 21) = "جهت باد" & vbCrLf & "غالب"
            worksheet.Cells(3, 22) = "خشک" & vbCrLf & "دمای"
            worksheet.Cells(3, 23) = "تر" & vbCrLf & "دمای"
            worksheet.Cells(3, 24) = "شبنم" & vbCrLf & "نقطه "
            worksheet.Cells(3, 25) = "کلی" & vbCrLf & "تشعشع"
            worksheet.Cells(3, 26) = "بخار" & vbCrLf & "فشار"
            '**********************************************
            worksheet.Cells(4, 2) = GetMsgByCode_Lang("_0126", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            worksheet.Cells(4, 3) = GetMsgByCode_Lang("_0127", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            worksheet.Cells(4, 4) = GetMsgByCode_Lang("_0128", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            worksheet.Cells(4, 5) = GetMsgByCode_Lang("_0126", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            worksheet.Cells(4, 6) = GetMsgByCode_Lang("_0127", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            worksheet.Cells(4, 7) = GetMsgByCode_Lang("_0128", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            worksheet.Cells(4, 8) = GetMsgByCode_Lang("_0129", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            worksheet.Cells(4, 9) = GetMsgByCode_Lang("_0130", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            worksheet.Cells(4, 10) = GetMsgByCode_Lang("_0131", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            ' The five depth labels fill the sub-columns M to Q under the heading merged across
            ' M3:Q3.
            worksheet.Cells(4, 13) = "5cm"
            worksheet.Cells(4, 14) = "10cm"
            worksheet.Cells(4, 15) = "20cm"
            worksheet.Cells(4, 16) = "50cm"
            worksheet.Cells(4, 17) = "100cm"
            '*********************************************************
            For i As Integer = 1 To 31
                worksheet.Cells(i + 4, 1) = CType(i, Long)

            Next
            ' The dashed inner lines and the double outer frame cover A3:Z38, which includes the
            ' three summary rows written after the loop.
            worksheet.Range("A3", "Z38").Cells.Borders.LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlDash
            worksheet.Range("A3", "Z38").Cells.BorderAround(Microsoft.Office.Interop.Excel.XlLineStyle.xlDouble, Microsoft.Office.Interop.Excel.XlBorderWeight.xlThick, Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic, Nothing)
            Dim i1 As Integer
            ' The zero-based index becomes a month number. With the third item selected,
            ' SelectedIndex is 2 and the query asks for month 3, so the list order must match
            ' month order.
            i1 = monthIndex + 1
            ' The selected item is converted to Integer implicitly. An item that is not numeric
            ' text throws here, and the outer Catch ends the fill with message _0135.
            Dim y As Integer = yearItem
            Dim tblDailyMonthlyReportshamsi As New DataTable
            ' The empty DataTable is passed in to be filled. The loop reads its columns by name,
            ' so a column missing from the result makes every row fail inside the per-row Try.
            mduMain.DatabaseLayer.tblDailyMonthlyReport_Shamsi(tblDailyMonthlyReportshamsi, stWMOCode, i1, y)


            ' The row count is logged before any cell is written, which shows whether a sheet of
            ' dashes came from an empty result.
            WriteLog("Shamsi.count " & tblDailyMonthlyReportshamsi.Rows.Count)
            ' Each row is placed by its own "day" value, not by its position in the table, so the
            ' rows may come in any order. Two rows with the same day write to the same sheet row,
            ' and the later row wins.
            For i As Integer = 0 To tblDailyMonthlyReportshamsi.Rows.Count - 1
                ' Each row has its own Try. A failing read, conversion or cell write is logged
                ' with the prefix "1", and the loop moves on to the next row. Cells already
                ' written for that row stay.
                Try
                    If IsDBNull(tblDailyMonthlyReportshamsi.Rows(i)("AirTemperatureMin")) = False Then
                        ' Math.Round to one decimal uses the default midpoint rule, round to even,
                        ' so 21.25 becomes 21.2 and 21.75 becomes 21.8.
                        worksheet.Cells(tblDailyMonthlyReportshamsi.Rows(i)("day") + 4, 2) = Math.Round(tblDailyMonthlyReportshamsi.Rows(i)("AirTemperatureMin"), 1)
                    End If
                    If IsDBNull(tblDailyMonthlyReportshamsi.Rows(i)("AirTemperatureMax")) = False Then
                        worksheet.Cells(tblDailyMonthlyReportshamsi.Rows(i)("day") + 4, 3) = Math.Round(tblDailyMonthlyReportshamsi.Rows(i)("AirTemperatureMax"), 1)
                    End If
                    If IsDBNull(tblDailyMonthlyReportshamsi.Rows(i)("AirTemperatureAvg")) = False Then
                        worksheet.Cells(tblDailyMonthlyReportshamsi.Rows(i)("day") + 4, 4) = Math.Round(tblDailyMonthlyReportshamsi.Rows(i)("AirTemperatureAvg"), 1)
                    End If
                    If IsDBNull(tblDailyMonthlyReportshamsi.Rows(i)("HumidityMin")) = False Then
                        worksheet.Cells(tblDailyMonthlyReportshamsi.Rows(i)("day") + 4, 5) = Math.Round(tblDailyMonthlyReportshamsi.Rows(i)("HumidityMin"), 1)
                    End If
                    If IsDBNull(tblDailyMonthlyReportshamsi.Rows(i)("HumidityMax")) = False Then
                        worksheet.Cells(tblDailyMonthlyReportshamsi.Rows(i)("day") + 4, 6) = Math.Round(tblDailyMonthlyReportshamsi.Rows(i)("HumidityMax"), 1)
                    End If
                    If IsDBNull(tblDailyMonthlyReportshamsi.Rows(i)("HumidityAvg")) = False Then
                        worksheet.Cells(tblDailyMonthlyReportshamsi.Rows(i)("day") + 4, 7) = Math.Round(tblDailyMonthlyReportshamsi.Rows(i)("HumidityAvg"), 1)
                    End If
                    If IsDBNull(tblDailyMonthlyReportshamsi.Rows(i)("RainSum")) = False Then
                        worksheet.Cells(tblDailyMonthlyReportshamsi.Rows(i)("day") + 4, 8) = Math.Round(tblDailyMonthlyReportshamsi.Rows(i)("RainSum"), 1)
                    End If
                    If IsDBNull(tblDailyMonthlyReportshamsi.Rows(i)("WSMax")) = False Then
                        worksheet.Cells(tblDailyMonthlyReportshamsi.Rows(i)("day") + 4, 9) = Math.Round(tblDailyMonthlyReportshamsi.Rows(i)("WSMax"), 1)
                    End If
                    If IsDBNull(tblDailyMonthlyReportshamsi.Rows(i)("WDMax")) = False Then
                        ' Direction is rounded to the nearest ten. For example, 247 / 10 = 24.7
                        ' rounds to 25, giving 250, while 245 gives 24.5, which rounds to the even
                        ' 24, giving 240. In VB "/" always yields a Double, so an integer value is
                        ' not truncated before rounding.
                        worksheet.Cells(tblDailyMonthlyReportshamsi.Rows(i)("day") + 4, 10) = Math.Round((tblDailyMonthlyReportshamsi.Rows(i)("WDMax") / 10)) * 10
                    End If
                    If IsDBNull(tblDailyMonthlyReportshamsi.Rows(i)("Evaporation")) = False Then
                        worksheet.Cells(tblDailyMonthlyReportshamsi.Rows(i)("day") + 4, 11) = Math.Round(tblDailyMonthlyReportshamsi.Rows(i)("Evaporation"), 1)
                    End If

                    ' Column L is outside both groups and holds a single value per day, which is
                    ' summarised later by a minimum only.
                    If IsDBNull(tblDailyMonthlyReportshamsi.Rows(i)("SurfaceTempMin")) = False Then
                        worksheet.Cells(tblDailyMonthlyReportshamsi.Rows(i)("day") + 4, 12) = Math.Round(tblDailyMonthlyReportshamsi.Rows(i)("SurfaceTempMin"), 1)
                    End If
                    If IsDBNull(tblDailyMonthlyReportshamsi.Rows(i)("SoilTemp5")) = False Then
                        worksheet.Cells(tblDailyMonthlyReportshamsi.Rows(i)("day") + 4, 13) = Math.Round(tblDailyMonthlyReportshamsi.Rows(i)("SoilTemp5"), 1)
                    End If
                    If IsDBNull(tblDailyMonthlyReportshamsi.Rows(i)("SoilTemp10")) = False Then
                        worksheet.Cells(tblDailyMonthlyReportshamsi.Rows(i)("day") + 4, 14) = Math.Round(tblDailyMonthlyReportshamsi.Rows(i)("SoilTemp10"), 1)
                    End If
                    If IsDBNull(tblDailyMonthlyReportshamsi.Rows(i)("SoilTemp20")) = False Then
                        worksheet.Cells(tblDailyMonthlyReportshamsi.Rows(i)("day") + 4, 15) = Math.Round(tblDailyMonthlyReportshamsi.Rows(i)("SoilTemp20"), 1)
                    End If
                    If IsDBNull(tblDailyMonthlyReportshamsi.Rows(i)("SoilTemp50")) = False Then
                        worksheet.Cells(tblDailyMonthlyReportshamsi.Rows(i)("day") + 4, 16) = Math.Round(tblDailyMonthlyReportshamsi.Rows(i)("SoilTemp50"), 1)
                    End If
                    If IsDBNull(tblDailyMonthlyReportshamsi.Rows(i)("SoilTemp100")) = False Then
                        worksheet.Cells(tblDailyMonthlyReportshamsi.Rows(i)("day") + 4, 17) = Math.Round(tblDailyMonthlyReportshamsi.Rows(i)("SoilTemp100"), 1)
                    End If
                    If IsDBNull(tblDailyMonthlyReportshamsi.Rows(i)("SunShine")) = False Then
                        worksheet.Cells(tblDailyMonthlyReportshamsi.Rows(i)("day") + 4, 18) = Math.Round(tblDailyMonthlyReportshamsi.Rows(i)("SunShine"), 1)
                    End If
                    If IsDBNull(tblDailyMonthlyReportshamsi.Rows(i)("AirPressureAvg")) = False Then
                        worksheet.Cells(tblDailyMonthlyReportshamsi.Rows(i)("day") + 4, 19) = Math.Round(tblDailyMonthlyReportshamsi.Rows(i)("AirPressureAvg"), 1)
                    End If
                    If IsDBNull(tblDailyMonthlyReportshamsi.Rows(i)("WsPrevailing")) = False Then
                        worksheet.Cells(tblDailyMonthlyReportshamsi.Rows(i)("day") + 4, 20) = Math.Round(tblDailyMonthlyReportshamsi.Rows(i)("WsPrevailing"), 1)
                    End If
                    If IsDBNull(tblDailyMonthlyReportshamsi.Rows(i)("WDPrevailing")) = False Then
                        worksheet.Cells(tblDailyMonthlyReportshamsi.Rows(i)("day") + 4, 21) = Math.Round(tblDailyMonthlyReportshamsi.Rows(i)("WDPrevailing"), 1)
                    End If
                    ' AirTemperatureAvg is written a second time, to column V, so columns D and V
                    ' show the same daily value.
                    If IsDBNull(tblDailyMonthlyReportshamsi.Rows(i)("AirTemperatureAvg")) = False Then
                        worksheet.Cells(tblDailyMonthlyReportshamsi.Rows(i)("day") + 4, 22) = Math.Round(tblDailyMonthlyReportshamsi.Rows(i)("AirTemperatureAvg"), 1)
                    End If
                    If IsDBNull(tblDailyMonthlyReportshamsi.Rows(i)("WetTempAvg")) = False Then
                        worksheet.Cells(tblDailyMonthlyReportshamsi.Rows(i)("day") + 4, 23) = Math.Round(tblDailyMonthlyReportshamsi.Rows(i)("WetTempAvg"), 1)
                    End If
                    If IsDBNull(tblDailyMonthlyReportshamsi.Rows(i)("DewPointAvg")) = False Then
                        worksheet.Cells(tblDailyMonthlyReportshamsi.Rows(i)("day") + 4, 24) = Math.Round(tblDailyMonthlyReportshamsi.Rows(i)("DewPointAvg"), 1)
                    End If
                    ' WaperPressure goes to column 26 (Z) and Radiation to column 25 (Y). The
                    ' order of the two writes does not matter because the columns differ.
                    If IsDBNull(tblDailyMonthlyReportshamsi.Rows(i)("WaperPressure")) = False Then
                        worksheet.Cells(tblDailyMonthlyReportshamsi.Rows(i)("day") + 4, 26) = Math.Round(tblDailyMonthlyReportshamsi.Rows(i)("WaperPressure"), 1)
                    End If
                    If IsDBNull(tblDailyMonthlyReportshamsi.Rows(i)("Radiation")) = False Then
                        worksheet.Cells(tblDailyMonthlyReportshamsi.Rows(i)("day") + 4, 25) = Math.Round(tblDailyMonthlyReportshamsi.Rows(i)("Radiation"), 1)
                    End If
                Catch ex As Exception
                    WriteLog("1" & ex.Message)
                End Try
            Next
            ' Column A of rows 36, 37 and 38 labels the summary rows. Below, row 36 holds sums,
            ' row 37 averages, and row 38 a minimum or maximum for each column that has one.
            worksheet.Cells(36, 1) = GetMsgByCode_Lang("_0133", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            worksheet.Cells(37, 1) = GetMsgByCode_Lang("_0132", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            worksheet.Cells(38, 1) = GetMsgByCode_Lang("_0134", GetRegKey("Software\Lordabex\AWS\Config", "language"))

            ' Column B gets SUM, AVERAGE and MIN, and column C gets SUM, AVERAGE and MAX. For a
            ' column with no numbers, SUM and MIN return 0, so B36 and B38 show 0 rather than a
            ' dash.
            worksheet.Range("B36").Formula = "=SUM(B5:B35)"
            ' Reading the computed value back and writing it rounded replaces the formula with a
            ' fixed number. These cells do not follow later edits to the day cells. Single keeps
            ' about seven significant digits, which is enough for one decimal here. An average
            ' over no numbers keeps its error formula.
            Dim res1 As Single = worksheet.Range("B36").Value
            worksheet.Range("B36").Value = Math.Round(res1, 1)
            worksheet.Range("B37").Formula = "=AVERAGE(B5:B35)"
            Dim res2 As Single = worksheet.Range("B37").Value
            ' Only a Double result is rewritten. An error result comes back through interop as
            ' another type, so the test fails and the cell keeps its formula.
            If TypeOf worksheet.Range("B37").Value Is Double Then worksheet.Range("B37").Value = Math.Round(res2, 1)
            worksheet.Range("B38").Formula = "=MIN(B5:B35)"
            Dim res3 As Single = worksheet.Range("B38").Value
            worksheet.Range("B38").Value = Math.Round(res3, 1)

            worksheet.Range("C36").Formula = "=SUM(C5:C35)"
            Dim res4 As Single = worksheet.Range("C36").Value
            worksheet.Range("C36").Value = Math.Round(res4, 1)
            worksheet.Range("C37").Formula = "=AVERAGE(C5:C35)"
            Dim res5 As Single = worksheet.Range("C37").Value
            If TypeOf worksheet.Range("C37").Value Is Double Then worksheet.Range("C37").Value = Math.Round(res5, 1)
            worksheet.Range("C38").Formula = "=MAX(C5:C35)"
            Dim res6 As Single = worksheet.Range("C38").Value
            worksheet.Range("C38").Value = Math.Round(res6, 1)
            ' D36 and D38 get shading and no formula, so they stay empty. Their Value is Nothing,
            ' res7 and res9 convert to 0, and the IsNot Nothing guard leaves the cells blank
            ' instead of writing 0.
            worksheet.Range("D36").Interior.ColorIndex = 15
            Dim res7 As Single = worksheet.Range("D36").Value
            If worksheet.Range("D36").Value IsNot Nothing Then worksheet.Range("D36").Value = Math.Round(res7, 1)
            worksheet.Range("D37").Formula = "=AVERAGE(D5:D35)"
            Dim res8 As Single = worksheet.Range("D37").Value
            If TypeOf worksheet.Range("D37").Value Is Double Then worksheet.Range("D37").Value = Math.Round(res8, 1)
            worksheet.Range("D38").Interior.ColorIndex = 15
            Dim res9 As Single = worksheet.Range("D38").Value
            If worksheet.Range("D38").Value IsNot Nothing Then worksheet.Range("D38").Value = Math.Round(res9, 1)

            worksheet.Range("E36").Formula = "=SUM(E5:E35)"
            Dim res10 As Single = worksheet.Range("E36").Value
            ' E and F are rounded with no digits argument, to whole numbers with round-to-even:
            ' 64.5 becomes 64 and 65.5 becomes 66.
            worksheet.Range("E36").Value = Math.Round(res10)
            worksheet.Range("E37").Formula = "=AVERAGE(E5:E35)"
            Dim res11 As Single = worksheet.Range("E37").Value
            If TypeOf worksheet.Range("E37").Value Is Double Then worksheet.Range("E37").Value = Math.Round(res11)
            worksheet.Range("E38").Formula = "=MIN(E5:E35)"
            Dim res12 As Single = worksheet.Range("E38").Value
            worksheet.Range("E38").Value = Math.Round(res12)

            worksheet.Range("F36").Formula = "=SUM(F5:F35)"
            Dim res13 As Single = worksheet.Range("F36").Value
            worksheet.Range("F36").Value = Math.Round(res13)
            worksheet.Range("F37").Formula = "=AVERAGE(F5:F35)"
            Dim res14 As Single = worksheet.Range("F37").Value
            If TypeOf worksheet.Range("F37").Value Is Double Then worksheet.Range("F37").Value = Math.Round(res14)
            worksheet.Range("F38").Formula = "=MAX(F5:F35)"
            Dim res15 As Single = worksheet.Range("F38").Value
            worksheet.Range("F38").Value = Math.Round(res15)

            ' G gets only an average. G36 and G38 are shaded and left empty.
            worksheet.Range("G36").Interior.ColorIndex = 15

            worksheet.Range("G37").Formula = "=AVERAGE(G5:G35)"
            Dim res17 As Single = worksheet.Range("G37").Value
            If TypeOf worksheet.Range("G37").Value Is Double Then worksheet.Range("G37").Value = Math.Round(res17)

            worksheet.Range("G38").Interior.ColorIndex = 15


            ' From column H onward the formulas are not read back, so they stay live and recompute
            ' if a day cell is edited in Excel.
            worksheet.Range("H36").Formula = "=SUM(H5:H35)"
            worksheet.Range("I38").Formula = "=MAX(I5:I35)"
            worksheet.Range("J38").Formula = "=MAX(J5:J35)"
            worksheet.Range("K36").Formula = "=sum(K5:K35)"
            ' Order matters here. H37:K38 is shaded first, then I38 and J38, which hold the MAX
            ' formulas, are set to palette index 2, which overrides the shade only in those two
            ' cells.
            worksheet.Range("H37", "K38").Interior.ColorIndex = 15
            worksheet.Range("I38").Interior.ColorIndex = 2
            worksheet.Range("J38").Interior.ColorIndex = 2
            ' I36 and J36 are shaded separately because H36 and K36 in the same row carry sums.
            worksheet.Range("I36").Interior.ColorIndex = 15
            worksheet.Range("J36").Interior.ColorIndex = 15

            ' L keeps only a minimum in row 38, and its rows 36 and 37 are shaded.
            worksheet.Range("L38").Formula = "=MIN(L5:L35)"
            worksheet.Range("L36", "L37").Interior.ColorIndex = 15
            ' M to Z show only a live average in row 37, with rows 36 and 38 shaded. A column of
            ' dashes shows the division error here, since nothing is read back.
            worksheet.Range("M37").Formula = "=AVERAGE(M5:M35)"
            worksheet.Range("N37").Formula = "=AVERAGE(N5:N35)"
            worksheet.Range("O37").Formula = "=AVERAGE(O5:O35)"
            worksheet.Range("P37").Formula = "=AVERAGE(P5:P35)"
            worksheet.Range("Q37").Formula = "=AVERAGE(Q5:Q35)"
            worksheet.Range("R37").Formula = "=AVERAGE(R5:R35)"
            worksheet.Range("S37").Formula = "=AVERAGE(S5:S35)"
            worksheet.Range("T37").Formula = "=AVERAGE(T5:T35)"
            worksheet.Range("U37").Formula = "=AVERAGE(U5:U35)"
            worksheet.Range("V37").Formula = "=AVERAGE(V5:V35)"
            worksheet.Range("W37").Formula = "=AVERAGE(W5:W35)"
            worksheet.Range("X37").Formula = "=AVERAGE(X5:X35)"
            worksheet.Range("Y37").Formula = "=AVERAGE(Y5:Y35)"
            worksheet.Range("Z37").Formula = "=AVERAGE(Z5:Z35)"
            worksheet.Range("M36", "Z36").Interior.ColorIndex = 15
            worksheet.Range("M38", "Z38").Interior.ColorIndex = 15

        Catch ex As Exception
            ' This Catch covers the layout, the list reads, the query and the summaries. A failure
            ' stops the fill where it happened, and the preview below still runs on whatever was
            ' written. Per-row failures are caught inside the loop and never reach here.
            WriteLog("prints " & ex.Message)
            MsgBox(GetMsgByCode_Lang("_0135", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information, GetMsgByCode_Lang("_0136", GetRegKey("Software\Lordabex\AWS\Config", "language")))
        End Try
        ' The Excel window is shown for the preview; once PrintPreview returns, the workbook is
        ' closed without saving and Excel quits.
        Try
            application.Visible = True
            ' PrintPreview returns only when the user closes the preview. Any exception in these
            ' five steps is swallowed, and the steps after it are skipped.
            worksheet.PrintPreview()
            application.Visible = False
            workbook.Close(False)
            application.Quit()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub frmReportMonthly_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Selecting index 0 in both lists gives the report handlers a selected item from the
        ' start. On an empty list, setting SelectedIndex to 0 throws.
        cmbMonth.SelectedIndex = 0
        cmbYear.SelectedIndex = 0
        ' The form is clamped to the primary screen's working area. A 1400-pixel-wide form on a
        ' 1366-pixel working area becomes 1366 wide, and a smaller form keeps its size.
        Me.Width = Math.Min(Me.Width, Screen.PrimaryScreen.WorkingArea.Width)
        Me.Height = Math.Min(Me.Height, Screen.PrimaryScreen.WorkingArea.Height)
    End Sub


    ''' <summary>
    ''' Trims the input and maps each of the twelve listed names to its two-digit number, "01" to
    ''' "12", in the listed order, comparing as text under Option Compare Text. Text that matches no
    ''' Case falls out of the Select, and the function returns Nothing.
    ''' </summary>
    Public Function GetMonth(ByVal dates As String) As String
        Select Case (Trim(dates))
            Case "فروردین"
                Return "01"
            Case "اردیبهشت"
                Return "02"
            Case "خرداد"
                Return "03"
            Case "تیر"
                Return "04"
            Case "مرداد"
                Return "05"
            Case "شهریور"
                Return "06"
            Case "مهر"
                Return "07"
            Case "آبان"
                Return "08"
            Case "آذر"
                Return "09"
            Case "دی"
                Return "10"
            Case "بهمن"
                Return "11"
            Case "اسفند"
                Return "12"


        End Select
    End Function
    ''' <summary>
    ''' Runs on Button2's Click, on the form's thread, so it reads cmbMonth and cmbYear directly. It
    ''' builds the same sheet as prints but stores it in the worksheet field and leaves the workbook
    ''' open and visible for the user, since nothing here closes it or quits Excel.
    ''' </summary>
    Private Sub btnReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim application As New Microsoft.Office.Interop.Excel.Application()
        If application Is Nothing Then
            MsgBox("ERROR: EXCEL couldn't be started!")
            Environment.[Exit](0)
        End If

        Dim workbook As Microsoft.Office.Interop.Excel._Workbook
        Dim workbooks As Microsoft.Office.Interop.Excel.Workbooks
        Dim worksheets As Microsoft.Office.Interop.Excel.Sheets

        application.Visible = True
        workbooks = application.Workbooks
        workbook = workbooks.Add(Microsoft.Office.Interop.Excel.XlWBATemplate.xlWBATWorksheet)
        worksheets = workbook.Worksheets
        ' Assigning the field keeps a reference to this sheet after the handler returns. Each
        ' click replaces it with the newest sheet.
        worksheet = CType(worksheets.Item(1), Microsoft.Office.Interop.Excel.Worksheet)

        If worksheet Is Nothing Then
            MsgBox("Can not create worksheet.", MsgBoxStyle.Exclamation)
            Return
        End If
        worksheet.Activate()
        Try


            worksheet.Cells.HorizontalAlignment = 3
            worksheet.Cells.VerticalAlignment = 3
            worksheet.Range("A3", "Z4").Font.Bold = True

            ' A list with no selected item makes ToString throw, and the Catch at the end shows
            ' _0135. The cells already formatted remain in the open workbook.
            worksheet.Range("B1").Value = "گزارش برای ماه  " & cmbMonth.SelectedItem.ToString & " و سال " & cmbYear.SelectedItem.ToString
            worksheet.Range("B3").ColumnWidth = 5
            worksheet.Range("C3").ColumnWidth = 5
            worksheet.Range("D3").ColumnWidth = 5
            worksheet.Range("E3").ColumnWidth = 5
            worksheet.Range("F3").ColumnWidth = 5
            worksheet.Range("G3").ColumnWidth = 5
            worksheet.Range("K3").ColumnWidth = 5
            worksheet.Range("H3").ColumnWidth = 12
            worksheet.Range("K3").ColumnWidth = 6
            worksheet.Range("A3").ColumnWidth = 7

            worksheet.Range("S3").RowHeight = 30
            worksheet.Range("S3").RowHeight = 30
            worksheet.Range("T3").RowHeight = 45
            worksheet.Range("U3").RowHeight = 45


            worksheet.Range("B1", "H1").MergeCells = True
            worksheet.Range("B3", "D3").MergeCells = True
            worksheet.Range("E3", "G3").MergeCells = True
            worksheet.Range("H3", "H4").MergeCells = True
            worksheet.Range("I3", "J3").MergeCells = True
            worksheet.Range("K3", "K4").MergeCells = True
            worksheet.Range("A3", "A4").MergeCells = True
            worksheet.Range("L3", "L4").MergeCells = True
            worksheet.Range("M3", "Q3").MergeCells = True
            worksheet.Range("R3", "R4").MergeCells = True
            worksheet.Range("S3", "S4").MergeCells = True
            worksheet.Range("T3", "T4").MergeCells = True
            worksheet.Range("U3", "U4").MergeCells = True
            worksheet.Range("V3", "V4").MergeCells = True
            worksheet.Range("W3", "W4").MergeCells = True
            worksheet.Range("X3", "X4").MergeCells = True
            worksheet.Range("Y3", "Y4").MergeCells = True
            worksheet.Range("Z3", "Z4").MergeCells = True

            worksheet.Cells(3, 1) = GetMsgByCode_Lang("_0143", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            ' The dash prefill works as in prints: only non-null values replace a dash, and the
            ' summary formulas skip the dashes.
            worksheet.Range("B5", "Z35").Value = "-"

            worksheet.Cells(3, 2) = GetMsgByCode_Lang("_0121", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            worksheet.Cells(3, 5) = GetMsgByCode_Lang("_0122", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            worksheet.Cells(3, 8) = GetMsgByCode_Lang("_0123", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            worksheet.Cells(3, 9) = GetMsgByCode_Lang("_0124", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            worksheet.Cells(3, 11) = GetMsgByCode_Lang("_0125", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            worksheet.Cells(3, 12) = GetMsgByCode_Lang("_0148", GetRegKey("Software\Lordabex\AWS\Config", "language")) & vbCrLf & "C"
            worksheet.Cells(3, 13) = "دمای اعماق مختلف خاک"
            worksheet.Cells(3, 18) = "ساعت آفتابی"
            worksheet.Cells(3, 19) = GetMsgByCode_Lang("_0128", GetRegKey("Software\Lordabex\AWS\Config", "language")) & vbCrLf & "QFE"
            worksheet.Cells(3, 20) = "سرعت باد" & vbCrLf & "غالب"
            worksheet.Cells(3, 21) = "جهت باد" & vbCrLf & "غالب"
            worksheet.Cells(3, 22) = "خشک" & vbCrLf & "دمای"
            worksheet.Cells(3, 23) = "تر" & vbCrLf & "دمای"
            worksheet.Cells(3, 24) = "شبنم" & vbCrLf & "نقطه "
            worksheet.Cells(3, 25) = "کلی" & vbCrLf & "تشعشع"
            worksheet.Cells(3, 26) = "بخار" & vbCrLf & "فشار"
            '**********************************************
            worksheet.Cells(4, 2) = GetMsgByCode_Lang("_0126", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            worksheet.Cells(4, 3) = GetMsgByCode_Lang("_0127", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            worksheet.Cells(4, 4) = GetMsgByCode_Lang("_0128", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            worksheet.Cells(4, 5) = GetMsgByCode_Lang("_0126", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            worksheet.Cells(4, 6) = GetMsgByCode_Lang("_0127", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            worksheet.Cells(4, 7) = GetMsgByCode_Lang("_0128", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            worksheet.Cells(4, 8) = GetMsgByCode_Lang("_0129", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            worksheet.Cells(4, 9) = GetMsgByCode_Lang("_0130", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            worksheet.Cells(4, 10) = GetMsgByCode_Lang("_0131", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            worksheet.Cells(4, 13) = "5cm"
            worksheet.Cells(4, 14) = "10cm"
            worksheet.Cells(4, 15) = "20cm"
            worksheet.Cells(4, 16) = "50cm"
            worksheet.Cells(4, 17) = "100cm"
            '*********************************************************
            For i As Integer = 1 To 31
                ' Day numbers again fill A5:A35, so a data row with day d sits at row d + 4.
                worksheet.Cells(i + 4, 1) = CType(i, Long)

            Next
            worksheet.Range("A3", "Z38").Cells.Borders.LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlDash
            worksheet.Range("A3", "Z38").Cells.BorderAround(Microsoft.Office.Interop.Excel.XlLineStyle.xlDouble, Microsoft.Office.Interop.Excel.XlBorderWeight.xlThick, Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic, Nothing)
            Dim i1 As Integer
            ' The month rule is the same as in prints: SelectedIndex 0 queries month 1.
            i1 = cmbMonth.SelectedIndex + 1
            ' The year item converts implicitly to Integer, and non-numeric text throws into the
            ' Catch below.
            Dim y As Integer = cmbYear.SelectedItem
            Dim tblDailyMonthlyReportshamsi As New DataTable
            mduMain.DatabaseLayer.tblDailyMonthlyReport_Shamsi(tblDailyMonthlyReportshamsi, stWMOCode, i1, y)

            ' The row count is logged before the loop, as in prints.
            WriteLog("Shamsi.count " & tblDailyMonthlyReportshamsi.Rows.Count)

            ' Rows are placed by their "day" value, and a failing row is logged with "1" and
            ' skipped without stopping the loop.
            For i As Integer = 0 To tblDailyMonthlyReportshamsi.Rows.Count - 1
                Try
                    If IsDBNull(tblDailyMonthlyReportshamsi.Rows(i)("AirTemperatureMin")) = False Then
                        worksheet.Cells(tblDailyMonthlyReportshamsi.Rows(i)("day") + 4, 2) = Math.Round(tblDailyMonthlyReportshamsi.Rows(i)("AirTemperatureMin"), 1)
                    End If
                    If IsDBNull(tblDailyMonthlyReportshamsi.Rows(i)("AirTemperatureMax")) = False Then
                        worksheet.Cells(tblDailyMonthlyReportshamsi.Rows(i)("day") + 4, 3) = Math.Round(tblDailyMonthlyReportshamsi.Rows(i)("AirTemperatureMax"), 1)
                    End If
                    If IsDBNull(tblDailyMonthlyReportshamsi.Rows(i)("AirTemperatureAvg")) = False Then
                        worksheet.Cells(tblDailyMonthlyReportshamsi.Rows(i)("day") + 4, 4) = Math.Round(tblDailyMonthlyReportshamsi.Rows(i)("AirTemperatureAvg"), 1)
                    End If
                    If IsDBNull(tblDailyMonthlyReportshamsi.Rows(i)("HumidityMin")) = False Then
                        worksheet.Cells(tblDailyMonthlyReportshamsi.Rows(i)("day") + 4, 5) = Math.Round(tblDailyMonthlyReportshamsi.Rows(i)("HumidityMin"), 1)
                    End If
                    If IsDBNull(tblDailyMonthlyReportshamsi.Rows(i)("HumidityMax")) = False Then
                        worksheet.Cells(tblDailyMonthlyReportshamsi.Rows(i)("day") + 4, 6) = Math.Round(tblDailyMonthlyReportshamsi.Rows(i)("HumidityMax"), 1)
                    End If
                    If IsDBNull(tblDailyMonthlyReportshamsi.Rows(i)("HumidityAvg")) = False Then
                        worksheet.Cells(tblDailyMonthlyReportshamsi.Rows(i)("day") + 4, 7) = Math.Round(tblDailyMonthlyReportshamsi.Rows(i)("HumidityAvg"), 1)
                    End If
                    If IsDBNull(tblDailyMonthlyReportshamsi.Rows(i)("RainSum")) = False Then
                        worksheet.Cells(tblDailyMonthlyReportshamsi.Rows(i)("day") + 4, 8) = Math.Round(tblDailyMonthlyReportshamsi.Rows(i)("RainSum"), 1)
                    End If
                    If IsDBNull(tblDailyMonthlyReportshamsi.Rows(i)("WSMax")) = False Then
                        worksheet.Cells(tblDailyMonthlyReportshamsi.Rows(i)("day") + 4, 9) = Math.Round(tblDailyMonthlyReportshamsi.Rows(i)("WSMax"), 1)
                    End If
                    If IsDBNull(tblDailyMonthlyReportshamsi.Rows(i)("WDMax")) = False Then
                        ' WDMax is rounded to the nearest ten here too: 352 / 10 = 35.2 rounds to
                        ' 35, giving 350.
                        worksheet.Cells(tblDailyMonthlyReportshamsi.Rows(i)("day") + 4, 10) = Math.Round((tblDailyMonthlyReportshamsi.Rows(i)("WDMax") / 10)) * 10
                    End If
                    If IsDBNull(tblDailyMonthlyReportshamsi.Rows(i)("Evaporation")) = False Then
                        worksheet.Cells(tblDailyMonthlyReportshamsi.Rows(i)("day") + 4, 11) = Math.Round(tblDailyMonthlyReportshamsi.Rows(i)("Evaporation"), 1)
                    End If

                    If IsDBNull(tblDailyMonthlyReportshamsi.Rows(i)("SurfaceTempMin")) = False Then
                        worksheet.Cells(tblDailyMonthlyReportshamsi.Rows(i)("day") + 4, 12) = Math.Round(tblDailyMonthlyReportshamsi.Rows(i)("SurfaceTempMin"), 1)
                    End If
                    If IsDBNull(tblDailyMonthlyReportshamsi.Rows(i)("SoilTemp5")) = False Then
                        worksheet.Cells(tblDailyMonthlyReportshamsi.Rows(i)("day") + 4, 13) = Math.Round(tblDailyMonthlyReportshamsi.Rows(i)("SoilTemp5"), 1)
                    End If
                    If IsDBNull(tblDailyMonthlyReportshamsi.Rows(i)("SoilTemp10")) = False Then
                        worksheet.Cells(tblDailyMonthlyReportshamsi.Rows(i)("day") + 4, 14) = Math.Round(tblDailyMonthlyReportshamsi.Rows(i)("SoilTemp10"), 1)
                    End If
                    If IsDBNull(tblDailyMonthlyReportshamsi.Rows(i)("SoilTemp20")) = False Then
                        worksheet.Cells(tblDailyMonthlyReportshamsi.Rows(i)("day") + 4, 15) = Math.Round(tblDailyMonthlyReportshamsi.Rows(i)("SoilTemp20"), 1)
                    End If
                    If IsDBNull(tblDailyMonthlyReportshamsi.Rows(i)("SoilTemp50")) = False Then
                        worksheet.Cells(tblDailyMonthlyReportshamsi.Rows(i)("day") + 4, 16) = Math.Round(tblDailyMonthlyReportshamsi.Rows(i)("SoilTemp50"), 1)
                    End If
                    If IsDBNull(tblDailyMonthlyReportshamsi.Rows(i)("SoilTemp100")) = False Then
                        worksheet.Cells(tblDailyMonthlyReportshamsi.Rows(i)("day") + 4, 17) = Math.Round(tblDailyMonthlyReportshamsi.Rows(i)("SoilTemp100"), 1)
                    End If
                    If IsDBNull(tblDailyMonthlyReportshamsi.Rows(i)("SunShine")) = False Then
                        worksheet.Cells(tblDailyMonthlyReportshamsi.Rows(i)("day") + 4, 18) = Math.Round(tblDailyMonthlyReportshamsi.Rows(i)("SunShine"), 1)
                    End If
                    If IsDBNull(tblDailyMonthlyReportshamsi.Rows(i)("AirPressureAvg")) = False Then
                        worksheet.Cells(tblDailyMonthlyReportshamsi.Rows(i)("day") + 4, 19) = Math.Round(tblDailyMonthlyReportshamsi.Rows(i)("AirPressureAvg"), 1)
                    End If
                    If IsDBNull(tblDailyMonthlyReportshamsi.Rows(i)("WsPrevailing")) = False Then
                        worksheet.Cells(tblDailyMonthlyReportshamsi.Rows(i)("day") + 4, 20) = Math.Round(tblDailyMonthlyReportshamsi.Rows(i)("WsPrevailing"), 1)
                    End If
                    If IsDBNull(tblDailyMonthlyReportshamsi.Rows(i)("WDPrevailing")) = False Then
                        worksheet.Cells(tblDailyMonthlyReportshamsi.Rows(i)("day") + 4, 21) = Math.Round(tblDailyMonthlyReportshamsi.Rows(i)("WDPrevailing"), 1)
                    End If
                    If IsDBNull(tblDailyMonthlyReportshamsi.Rows(i)("AirTemperatureAvg")) = False Then
                        worksheet.Cells(tblDailyMonthlyReportshamsi.Rows(i)("day") + 4, 22) = Math.Round(tblDailyMonthlyReportshamsi.Rows(i)("AirTemperatureAvg"), 1)
                    End If
                    If IsDBNull(tblDailyMonthlyReportshamsi.Rows(i)("WetTempAvg")) = False Then
                        worksheet.Cells(tblDailyMonthlyReportshamsi.Rows(i)("day") + 4, 23) = Math.Round(tblDailyMonthlyReportshamsi.Rows(i)("WetTempAvg"), 1)
                    End If
                    If IsDBNull(tblDailyMonthlyReportshamsi.Rows(i)("DewPointAvg")) = False Then
                        worksheet.Cells(tblDailyMonthlyReportshamsi.Rows(i)("day") + 4, 24) = Math.Round(tblDailyMonthlyReportshamsi.Rows(i)("DewPointAvg"), 1)
                    End If
                    If IsDBNull(tblDailyMonthlyReportshamsi.Rows(i)("WaperPressure")) = False Then
                        worksheet.Cells(tblDailyMonthlyReportshamsi.Rows(i)("day") + 4, 26) = Math.Round(tblDailyMonthlyReportshamsi.Rows(i)("WaperPressure"), 1)
                    End If
                    If IsDBNull(tblDailyMonthlyReportshamsi.Rows(i)("Radiation")) = False Then
                        worksheet.Cells(tblDailyMonthlyReportshamsi.Rows(i)("day") + 4, 25) = Math.Round(tblDailyMonthlyReportshamsi.Rows(i)("Radiation"), 1)
                    End If

                Catch ex As Exception
                    WriteLog("1" & ex.Message)
                End Try
            Next
            worksheet.Cells(36, 1) = GetMsgByCode_Lang("_0133", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            worksheet.Cells(37, 1) = GetMsgByCode_Lang("_0132", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            worksheet.Cells(38, 1) = GetMsgByCode_Lang("_0134", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            worksheet.Range("B36").Formula = "=SUM(B5:B35)"
            ' The read-back turns the formula into a fixed, rounded number, as in prints. An
            ' average over no numbers keeps its error formula.
            Dim res1 As Single = worksheet.Range("B36").Value

            worksheet.Range("B36").Value = Math.Round(res1, 1)
            worksheet.Range("B37").Formula = "=AVERAGE(B5:B35)"
            Dim res2 As Single = worksheet.Range("B37").Value
            If TypeOf worksheet.Range("B37").Value Is Double Then worksheet.Range("B37").Value = Math.Round(res2, 1)
            worksheet.Range("B38").Formula = "=MIN(B5:B35)"
            Dim res3 As Single = worksheet.Range("B38").Value
            worksheet.Range("B38").Value = Math.Round(res3, 1)
            worksheet.Range("C36").Formula = "=SUM(C5:C35)"
            Dim res4 As Single = worksheet.Range("C36").Value
            worksheet.Range("C36").Value = Math.Round(res4, 1)
            worksheet.Range("C37").Formula = "=AVERAGE(C5:C35)"

            Dim res5 As Single = worksheet.Range("C37").Value
            If TypeOf worksheet.Range("C37").Value Is Double Then worksheet.Range("C37").Value = Math.Round(res5, 1)
            worksheet.Range("C38").Formula = "=MAX(C5:C35)"

            Dim res6 As Single = worksheet.Range("C38").Value
            worksheet.Range("C38").Value = Math.Round(res6, 1)

            worksheet.Range("D36").Interior.ColorIndex = 15
            Dim res7 As Single = worksheet.Range("D36").Value
            ' D36 and D38 have no formula, so their Value is Nothing, and the guard leaves them
            ' blank.
            If worksheet.Range("D36").Value IsNot Nothing Then worksheet.Range("D36").Value = Math.Round(res7, 1)
            worksheet.Range("D37").Formula = "=AVERAGE(D5:D35)"
            Dim res8 As Single = worksheet.Range("D37").Value
            If TypeOf worksheet.Range("D37").Value Is Double Then worksheet.Range("D37").Value = Math.Round(res8, 1)
            worksheet.Range("D38").Interior.ColorIndex = 15

            Dim res9 As Single = worksheet.Range("D38").Value
            If worksheet.Range("D38").Value IsNot Nothing Then worksheet.Range("D38").Value = Math.Round(res9, 1)

            worksheet.Range("E36").Formula = "=SUM(E5:E35)"
            Dim res10 As Single = worksheet.Range("E36").Value
            ' E and F summaries are whole numbers, rounded to even at .5.
            worksheet.Range("E36").Value = Math.Round(res10)
            worksheet.Range("E37").Formula = "=AVERAGE(E5:E35)"
            Dim res11 As Single = worksheet.Range("E37").Value
            If TypeOf worksheet.Range("E37").Value Is Double Then worksheet.Range("E37").Value = Math.Round(res11)
            worksheet.Range("E38").Formula = "=MIN(E5:E35)"
            Dim res12 As Single = worksheet.Range("E38").Value
            worksheet.Range("E38").Value = Math.Round(res12)

            worksheet.Range("F36").Formula = "=SUM(F5:F35)"
            Dim res13 As Single = worksheet.Range("F36").Value
            worksheet.Range("F36").Value = Math.Round(res13)
            worksheet.Range("F37").Formula = "=AVERAGE(F5:F35)"
            Dim res14 As Single = worksheet.Range("F37").Value
            If TypeOf worksheet.Range("F37").Value Is Double Then worksheet.Range("F37").Value = Math.Round(res14)
            worksheet.Range("F38").Formula = "=MAX(F5:F35)"
            Dim res15 As Single = worksheet.Range("F38").Value
            worksheet.Range("F38").Value = Math.Round(res15)

            worksheet.Range("G36").Interior.ColorIndex = 15

            worksheet.Range("G37").Formula = "=AVERAGE(G5:G35)"
            Dim res17 As Single = worksheet.Range("G37").Value
            If TypeOf worksheet.Range("G37").Value Is Double Then worksheet.Range("G37").Value = Math.Round(res17)

            worksheet.Range("G38").Interior.ColorIndex = 15


            ' These formulas stay live because they are never read back and rewritten.
            worksheet.Range("H36").Formula = "=SUM(H5:H35)"
            worksheet.Range("I38").Formula = "=MAX(I5:I35)"
            worksheet.Range("J38").Formula = "=MAX(J5:J35)"
            worksheet.Range("K36").Formula = "=sum(K5:K35)"
            ' H37:K38 is shaded before I38 and J38 are set to index 2, so the two MAX cells end up
            ' with the different fill.
            worksheet.Range("H37", "K38").Interior.ColorIndex = 15
            worksheet.Range("I38").Interior.ColorIndex = 2
            worksheet.Range("J38").Interior.ColorIndex = 2
            worksheet.Range("I36").Interior.ColorIndex = 15
            worksheet.Range("J36").Interior.ColorIndex = 15

            worksheet.Range("L38").Formula = "=MIN(L5:L35)"
            worksheet.Range("L36", "L37").Interior.ColorIndex = 15
            worksheet.Range("M37").Formula = "=AVERAGE(M5:M35)"
            worksheet.Range("N37").Formula = "=AVERAGE(N5:N35)"
            worksheet.Range("O37").Formula = "=AVERAGE(O5:O35)"
            worksheet.Range("P37").Formula = "=AVERAGE(P5:P35)"
            worksheet.Range("Q37").Formula = "=AVERAGE(Q5:Q35)"
            worksheet.Range("R37").Formula = "=AVERAGE(R5:R35)"
            worksheet.Range("S37").Formula = "=AVERAGE(S5:S35)"
            worksheet.Range("T37").Formula = "=AVERAGE(T5:T35)"
            worksheet.Range("U37").Formula = "=AVERAGE(U5:U35)"
            worksheet.Range("V37").Formula = "=AVERAGE(V5:V35)"
            worksheet.Range("W37").Formula = "=AVERAGE(W5:W35)"
            worksheet.Range("X37").Formula = "=AVERAGE(X5:X35)"
            worksheet.Range("Y37").Formula = "=AVERAGE(Y5:Y35)"
            worksheet.Range("Z37").Formula = "=AVERAGE(Z5:Z35)"
            worksheet.Range("M36", "Z36").Interior.ColorIndex = 15
            worksheet.Range("M38", "Z38").Interior.ColorIndex = 15

        Catch ex As Exception

            ' Unlike prints, this Catch shows message _0135 without writing to the log. Cells
            ' written before the failure stay in the open workbook.
            MsgBox(GetMsgByCode_Lang("_0135", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information, GetMsgByCode_Lang("_0136", GetRegKey("Software\Lordabex\AWS\Config", "language")))
        End Try
        ' btnPrint is enabled after the Try, so it is enabled even when the fill failed. prints
        ' builds its own sheet and does not read the one made here.
        btnPrint.Enabled = True
    End Sub

    ''' <summary>
    ''' Each click starts a new thread running prints and returns at once, so the form stays
    ''' responsive while Excel is driven. A thread created this way is a foreground thread, so the
    ''' process keeps running until prints finishes.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Try
            ' prints reads the lists through Me.Invoke, which waits for the form's thread, so the
            ' form must still exist with its handle while the thread runs. The empty Catch hides a
            ' failure to create or start the thread.
            Printthread = New Threading.Thread(AddressOf prints)
            Printthread.Start()
        Catch ex As Exception

        End Try
    End Sub

    Dim Stationlist As New List(Of String)
    Dim WMOCodelist As New List(Of String)
End Class
