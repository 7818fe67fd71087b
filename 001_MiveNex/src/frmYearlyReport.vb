' Builds a yearly summary sheet in a new Excel instance for the year chosen in cmbYear, with one
' row per month and a totals block under it. Both click handlers run the same steps. They start
' Excel hidden, draw a titled and bordered grid whose month rows 5 to 16 start as dashes, fill it
' from the rows DatabaseLayer.tblDaily_YearReport leaves in tblSensors_Main_Ref, add sum, average
' and min/max rows 17 to 19, then show Excel. The Report button leaves the sheet open, while the
' Print button also previews it and prints it. Form captions follow the registry language value
' read at load, and sheet labels read it again on every use.
Option Compare Text
Public Class frmYearlyReport
    ''' <summary>
    ''' Form-level table shared by both handlers. Each run passes it to
    ''' DatabaseLayer.tblDaily_YearReport and then reads its MONTHs and measurement columns, so both
    ''' reports depend on the columns that call provides.
    ''' </summary>
    Dim tblSensors_Main_Ref As DataTable
    Dim Stationlist As New List(Of String)
    Dim WMOCodelist As New List(Of String)
    Private Sub btnReport_Click(sender As Object, e As EventArgs) Handles btnReport.Click
        Try
            ' The COM class of Excel's ProgID is created at run time and cast to the Excel
            ' Application type. Any failure to create it is reported as Excel not being installed.
            Dim guid As New Guid("00024500-0000-0000-C000-000000000046")
            Dim t As Type = Type.GetTypeFromCLSID(guid)
            Dim objExcel As Microsoft.Office.Interop.Excel.Application
            Dim objWorkbooks As Microsoft.Office.Interop.Excel.Workbooks
            Dim objWorkbook As Microsoft.Office.Interop.Excel._Workbook
            Dim objWorksheets As Microsoft.Office.Interop.Excel.Sheets
            Dim objWorksheet As Microsoft.Office.Interop.Excel._Worksheet

            Try
                ' Late-bound creation by ProgID. If the class is not registered, this throws, and
                ' the Catch below reports that Excel must be installed instead of letting the
                ' outer handler show its generic message.
                objExcel = CreateObject("Excel.Application")
                If objExcel Is Nothing Then
                    MsgBox("ERROR: EXCEL couldn't be started!")
                    System.Environment.ExitCode = 0
                    Exit Sub
                End If
            Catch ex As Exception
                MsgBox("Please install Microsoft office excel.", MsgBoxStyle.Information)
                Exit Sub
            End Try

            ' Excel stays hidden while the sheet is built, so the user never sees half-filled
            ' cells. It is made visible only after the totals are written.
            objExcel.Visible = False
            objWorkbooks = objExcel.Workbooks
            ' Workbooks.Add creates a fresh workbook with its default sheets. COM collections
            ' index from 1, so Item(1) is the first sheet, and every later write goes to it.
            objWorkbook = objWorkbooks.Add
            objWorksheets = objWorkbook.Worksheets
            objWorksheet = objWorksheets.Item(1)

            If objWorksheet Is Nothing Then
                MsgBox("Can not create worksheet.", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            Dim intYear As Integer
            ' The selected combo item is converted implicitly to an Integer. It is used both in
            ' the title and as the year passed to both database calls.
            intYear = Me.cmbYear.SelectedItem
            ' Centres every cell on the sheet, so the numbers written later line up under the
            ' merged headers.
            objWorksheet.Cells.HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignCenter
            objWorksheet.Cells.VerticalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignCenter

            ' Rows 3 and 4 hold the two-level column headers written below, so they are the only
            ' rows made bold.
            objWorksheet.Range("A3", "K4").Font.Bold = True
            ' Title text joins three localized fragments with the year, stProvince and stName. It
            ' lands in B1, which is merged across B1:L1 a few lines later so the long title spans
            ' the table.
            objWorksheet.Range("B1", Type.Missing).Value = GetMsgByCode_Lang("_0117", GetRegKey("Software\Lordabex\AWS\Config", "language")) & " " & intYear.ToString & "  " & GetMsgByCode_Lang("_0118", GetRegKey("Software\Lordabex\AWS\Config", "language")) & "  " & stProvince & "  " & GetMsgByCode_Lang("_0119", GetRegKey("Software\Lordabex\AWS\Config", "language")) & "  " & stName

            ' Narrow widths suit the numeric columns B to G and K. H is wider, and column A is
            ' widest because it holds the month names and the total labels.
            objWorksheet.Range("B3", Type.Missing).ColumnWidth = 5
            objWorksheet.Range("C3", Type.Missing).ColumnWidth = 5
            objWorksheet.Range("D3", Type.Missing).ColumnWidth = 5
            objWorksheet.Range("E3", Type.Missing).ColumnWidth = 5
            objWorksheet.Range("F3", Type.Missing).ColumnWidth = 5
            objWorksheet.Range("G3", Type.Missing).ColumnWidth = 5
            objWorksheet.Range("K3", Type.Missing).ColumnWidth = 5
            objWorksheet.Range("H3", Type.Missing).ColumnWidth = 12
            objWorksheet.Range("K3", Type.Missing).ColumnWidth = 6
            objWorksheet.Range("A3", Type.Missing).ColumnWidth = 15

            objWorksheet.Range("B1", "L1").MergeCells = True

            ' Header layout: B3:D3 and E3:G3 each span three subcolumns, and I3:J3 spans two. H, K
            ' and A are merged down through row 4 because they have no subheading.
            objWorksheet.Range("B3", "D3").MergeCells = True
            objWorksheet.Range("E3", "G3").MergeCells = True
            objWorksheet.Range("H3", "H4").MergeCells = True
            objWorksheet.Range("I3", "J3").MergeCells = True
            objWorksheet.Range("K3", "K4").MergeCells = True
            objWorksheet.Range("A3", "A4").MergeCells = True

            ' Every label comes from GetMsgByCode_Lang with the language value read again from the
            ' registry, so the sheet follows the current setting even if it changed after the form
            ' loaded.
            objWorksheet.Cells(3, 1) = GetMsgByCode_Lang("_0120", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            ' Fills all month cells with a dash before any data is written. Months the query does
            ' not return, and null values, therefore show a dash. This must stay before the data
            ' loop, or the loop's values would be overwritten.
            objWorksheet.Range("B5", "K16").Value = "-"
            objWorksheet.Cells(3, 2) = GetMsgByCode_Lang("_0121", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            objWorksheet.Cells(3, 5) = GetMsgByCode_Lang("_0122", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            objWorksheet.Cells(3, 8) = GetMsgByCode_Lang("_0123", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            objWorksheet.Cells(3, 9) = GetMsgByCode_Lang("_0124", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            objWorksheet.Cells(3, 11) = GetMsgByCode_Lang("_0125", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            ' The same three subheading codes are used for both the B to D group and the E to G
            ' group, so the two groups share Min/Max/Avg-style subtitles.
            objWorksheet.Cells(4, 2) = GetMsgByCode_Lang("_0126", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            objWorksheet.Cells(4, 3) = GetMsgByCode_Lang("_0127", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            objWorksheet.Cells(4, 4) = GetMsgByCode_Lang("_0128", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            objWorksheet.Cells(4, 5) = GetMsgByCode_Lang("_0126", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            objWorksheet.Cells(4, 6) = GetMsgByCode_Lang("_0127", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            objWorksheet.Cells(4, 7) = GetMsgByCode_Lang("_0128", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            objWorksheet.Cells(4, 8) = GetMsgByCode_Lang("_0129", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            objWorksheet.Cells(4, 9) = GetMsgByCode_Lang("_0130", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            objWorksheet.Cells(4, 10) = GetMsgByCode_Lang("_0131", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            ' Month names are fixed English text whatever the language. Row = month number + 4,
            ' which is the mapping the data loop relies on (January is row 5, December is row 16).
            objWorksheet.Cells(5, 1) = "January"
            objWorksheet.Cells(6, 1) = "February"
            objWorksheet.Cells(7, 1) = "March"
            objWorksheet.Cells(8, 1) = "April"
            objWorksheet.Cells(9, 1) = "May"
            objWorksheet.Cells(10, 1) = "June"
            objWorksheet.Cells(11, 1) = "July"
            objWorksheet.Cells(12, 1) = "August"
            objWorksheet.Cells(13, 1) = "September"
            objWorksheet.Cells(14, 1) = "October"
            objWorksheet.Cells(15, 1) = "November"
            objWorksheet.Cells(16, 1) = "December"
            ' Dashed inner borders and a thick double outline cover A3:K19, which includes the
            ' three summary rows 17 to 19 filled in later.
            objWorksheet.Range("A3", "K19").Cells.Borders.LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlDash
            objWorksheet.Range("A3", "K19").Cells.BorderAround(Microsoft.Office.Interop.Excel.XlLineStyle.xlDouble, Microsoft.Office.Interop.Excel.XlBorderWeight.xlThick, Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic)

            Dim intRow As Integer
            Try
                '----------------------------------show monthly report------------------
                DatabaseLayer.tblDaily_YearReport(tblSensors_Main_Ref, stWmocode, intYear)
                ' With no rows returned, the progress bar and loop are skipped. The sheet keeps
                ' its dashes, and the summary formulas are still written over them.
                If tblSensors_Main_Ref.Rows.Count > 0 Then
                    Me.ProgressBar1.Visible = True
                    Me.ProgressBar1.Minimum = 0
                    ' Maximum is the last row index, so the final iteration sets Value equal to
                    ' Maximum. With a single row, both are 0.
                    Me.ProgressBar1.Maximum = tblSensors_Main_Ref.Rows.Count - 1

                    For intRow = 0 To tblSensors_Main_Ref.Rows.Count - 1
                        ' Each row has its own Try, so a failure in one month (for example a
                        ' MONTHs value that cannot be used as a row number) leaves that month's
                        ' remaining cells as dashes. The loop still goes on to the next row.
                        Try
                            ' Null checks leave the dash in place for missing values. Air
                            ' temperature min, max and average go to columns B, C and D, rounded
                            ' to one decimal.
                            If Not IsDBNull(tblSensors_Main_Ref.Rows(intRow).Item("AirTemperatureMin")) Then
                                ' Target row is MONTHs + 4. For example, a row with MONTHs = 3
                                ' writes to row 7, the March line, and an AirTemperatureMin of
                                ' 4.26 is written as 4.3.
                                objWorksheet.Cells(tblSensors_Main_Ref.Rows(intRow).Item("MONTHs") + 4, 2) = Math.Round(tblSensors_Main_Ref.Rows(intRow).Item("AirTemperatureMin"), 1)
                            End If
                            If Not IsDBNull(tblSensors_Main_Ref.Rows(intRow).Item("AirTemperatureMax")) Then
                                objWorksheet.Cells(tblSensors_Main_Ref.Rows(intRow).Item("MONTHs") + 4, 3) = Math.Round(tblSensors_Main_Ref.Rows(intRow).Item("AirTemperatureMax"), 1)
                            End If
                            If Not IsDBNull(tblSensors_Main_Ref.Rows(intRow).Item("AirTemperatureAvg")) Then
                                objWorksheet.Cells(tblSensors_Main_Ref.Rows(intRow).Item("MONTHs") + 4, 4) = Math.Round(tblSensors_Main_Ref.Rows(intRow).Item("AirTemperatureAvg"), 1)
                            End If
                            If Not IsDBNull(tblSensors_Main_Ref.Rows(intRow).Item("HumidityMin")) Then
                                ' Humidity values in columns E, F and G are rounded to whole
                                ' numbers, for example 63.5 becomes 64 and 62.5 becomes 62 under
                                ' .NET's default round-half-to-even.
                                objWorksheet.Cells(tblSensors_Main_Ref.Rows(intRow).Item("MONTHs") + 4, 5) = Math.Round(tblSensors_Main_Ref.Rows(intRow).Item("HumidityMin"))
                            End If
                            If Not IsDBNull(tblSensors_Main_Ref.Rows(intRow).Item("HumidityMax")) Then
                                objWorksheet.Cells(tblSensors_Main_Ref.Rows(intRow).Item("MONTHs") + 4, 6) = Math.Round(tblSensors_Main_Ref.Rows(intRow).Item("HumidityMax"))
                            End If
                            If Not IsDBNull(tblSensors_Main_Ref.Rows(intRow).Item("HumidityAvg")) Then
                                objWorksheet.Cells(tblSensors_Main_Ref.Rows(intRow).Item("MONTHs") + 4, 7) = Math.Round(tblSensors_Main_Ref.Rows(intRow).Item("HumidityAvg"))
                            End If

                            ' Rain total goes to column H with one decimal, for example 12.34
                            ' becomes 12.3.
                            If Not IsDBNull(tblSensors_Main_Ref.Rows(intRow).Item("RainSum")) Then
                                objWorksheet.Cells(tblSensors_Main_Ref.Rows(intRow).Item("MONTHs") + 4, 8) = Math.Round(tblSensors_Main_Ref.Rows(intRow).Item("RainSum"), 1)

                            End If
                            If Not IsDBNull(tblSensors_Main_Ref.Rows(intRow).Item("WSMax")) Then
                                objWorksheet.Cells(tblSensors_Main_Ref.Rows(intRow).Item("MONTHs") + 4, 9) = Math.Round(tblSensors_Main_Ref.Rows(intRow).Item("WSMax"))
                            End If
                            If Not IsDBNull(tblSensors_Main_Ref.Rows(intRow).Item("Evaporation")) Then
                                objWorksheet.Cells(tblSensors_Main_Ref.Rows(intRow).Item("MONTHs") + 4, 11) = Math.Round(tblSensors_Main_Ref.Rows(intRow).Item("Evaporation"), 1)
                            End If

                            ' Separate Try so a failed wind lookup only leaves column J as a dash
                            ' and does not abandon the row. CSng on a null WSMax throws
                            ' InvalidCastException here, so months without a speed get no value in
                            ' J.
                            Try
                                Dim maxWD As Single
                                ' The lookup receives the station code, the year, the month and
                                ' that month's maximum speed. Its result is written to column J
                                ' next to the speed in column I.
                                maxWD = DatabaseLayer.tblDaily_GetWDMAX(stWmocode, intYear, tblSensors_Main_Ref.Rows(intRow).Item("MONTHs"), CSng(tblSensors_Main_Ref.Rows(intRow).Item("WSMax")))

                                ' A returned 99999 is treated as no value and leaves column J
                                ' showing its dash.
                                If IsDBNull(maxWD) Then

                                ElseIf maxWD = 99999 Then

                                Else
                                    ' Rounds to the nearest ten. For example 247 gives 24.7, which
                                    ' rounds to 25 and is written as 250. 245 gives 24.5, which
                                    ' rounds half-to-even to 24 and is written as 240.
                                    objWorksheet.Cells(tblSensors_Main_Ref.Rows(intRow).Item("MONTHs") + 4, 10) = Math.Round(maxWD / 10) * 10
                                End If

                            Catch ex As Exception

                            End Try


                        Catch ex As Exception

                        End Try


                        ' Advances the bar once per processed row, even when that row's Try
                        ' failed.
                        Me.ProgressBar1.Value = intRow
                    Next
                    ' Hides and resets the bar so the next click starts from zero.
                    Me.ProgressBar1.Visible = False
                    Me.ProgressBar1.Value = 0
                End If
                ' Labels for the three summary rows under December: row 17, row 18 and row 19.
                objWorksheet.Cells(17, 1) = GetMsgByCode_Lang("_0133", GetRegKey("Software\Lordabex\AWS\Config", "language"))
                objWorksheet.Cells(18, 1) = GetMsgByCode_Lang("_0132", GetRegKey("Software\Lordabex\AWS\Config", "language"))
                objWorksheet.Cells(19, 1) = GetMsgByCode_Lang("_0134", GetRegKey("Software\Lordabex\AWS\Config", "language"))
                ' Cells still holding a dash are text, and SUM, AVERAGE, MIN and MAX skip text
                ' inside a range reference. The totals therefore cover only the months that have
                ' numbers.
                objWorksheet.Range("B17", Type.Missing).Formula = "=SUM(B5:B16)"
                objWorksheet.Range("B18", Type.Missing).Formula = "=AVERAGE(B5:B16)"
                Dim j As Single
                ' The AVERAGE result is read back into a Single, so the check below can decide how
                ' the cell is finally shown.
                j = objWorksheet.Range("B18", Type.Missing).Value()
                ' A value outside ±99999 is replaced by a dash. Otherwise the formula is
                ' overwritten with its rounded constant, for example an average of 12.46 is stored
                ' as 12. Row 18 therefore no longer recalculates if month values are edited in
                ' Excel.
                If j > 99999 Or j < -99999 Then
                    objWorksheet.Range("B18", Type.Missing).Value = "-"
                Else
                    objWorksheet.Range("B18", Type.Missing).Value = Math.Round(j)
                End If

                ' The minimum-temperature column gets MIN in row 19, while the maximum column C
                ' gets MAX. Each extreme row shows the lowest of the minima and the highest of the
                ' maxima.
                objWorksheet.Range("B19", Type.Missing).Formula = "=MIN(B5:B16)"
                objWorksheet.Range("C17", Type.Missing).Formula = "=SUM(C5:C16)"

                objWorksheet.Range("C18", Type.Missing).Formula = "=AVERAGE(C5:C16)"
                j = objWorksheet.Range("C18", Type.Missing).Value()
                If j > 99999 Or j < -99999 Then
                    objWorksheet.Range("C18", Type.Missing).Value = "-"
                Else
                    objWorksheet.Range("C18", Type.Missing).Value = Math.Round(j)
                End If
                objWorksheet.Range("C19", Type.Missing).Formula = "=MAX(C5:C16)"
                ' The averages column D has no meaningful sum, so D17 is shaded instead of
                ' receiving a formula. The same holds for D19.
                objWorksheet.Range("D17", Type.Missing).Interior.ColorIndex = 15
                objWorksheet.Range("D18", Type.Missing).Formula = "=AVERAGE(D5:D16)"
                j = objWorksheet.Range("D18", Type.Missing).Value()
                If j > 99999 Or j < -99999 Then
                    objWorksheet.Range("D18", Type.Missing).Value = "-"
                Else
                    objWorksheet.Range("D18", Type.Missing).Value = Math.Round(j)
                End If

                objWorksheet.Range("D19", Type.Missing).Interior.ColorIndex = 15
                ' The humidity group E to G repeats the temperature pattern: SUM in row 17,
                ' rounded AVERAGE in row 18, MIN under the minimum column and MAX under the
                ' maximum column.
                objWorksheet.Range("E17", Type.Missing).Formula = "=SUM(E5:E16)"
                objWorksheet.Range("E18", Type.Missing).Formula = "=AVERAGE(E5:E16)"

                j = objWorksheet.Range("E18", Type.Missing).Value()
                If j > 99999 Or j < -99999 Then
                    objWorksheet.Range("E18", Type.Missing).Value = "-"
                Else
                    objWorksheet.Range("E18", Type.Missing).Value = Math.Round(j)
                End If

                objWorksheet.Range("E19", Type.Missing).Formula = "=MIN(E5:E16)"
                objWorksheet.Range("F17", Type.Missing).Formula = "=SUM(F5:F16)"

                ' Sets the F18 formula, and the read below takes its result through the same range
                ' check as the other columns.
                objWorksheet.Range("F18", Type.Missing).Formula = "=AVERAGE(F5:F16)"
                objWorksheet.Range("F18", Type.Missing).Formula = "=AVERAGE(F5:F16)"
                j = objWorksheet.Range("F18", Type.Missing).Value()
                If j > 99999 Or j < -99999 Then
                    objWorksheet.Range("F18", Type.Missing).Value = "-"
                Else
                    objWorksheet.Range("F18", Type.Missing).Value = Math.Round(j)
                End If

                objWorksheet.Range("F19", Type.Missing).Formula = "=MAX(F5:F16)"
                ' As with D, the humidity average column G gets only the row 18 average, and its
                ' row 17 and row 19 cells are shaded.
                objWorksheet.Range("G17", Type.Missing).Interior.ColorIndex = 15
                objWorksheet.Range("G18", Type.Missing).Formula = "=AVERAGE(G5:G16)"
                j = objWorksheet.Range("G18", Type.Missing).Value()
                If j > 99999 Or j < -99999 Then
                    objWorksheet.Range("G18", Type.Missing).Value = "-"
                Else
                    objWorksheet.Range("G18", Type.Missing).Value = Math.Round(j)
                End If
                objWorksheet.Range("G19", Type.Missing).Interior.ColorIndex = 15
                ' Rain in column H gets only a yearly total. Its row 18 and row 19 cells are
                ' shaded by the block colouring further down.
                objWorksheet.Range("H17", Type.Missing).Formula = "=SUM(H5:H16)"

                ' Highest monthly wind speed of the year. It is read back into f so the matching
                ' month can be found.
                objWorksheet.Range("I19", Type.Missing).Formula = "=MAX(I5:I16)"
                Dim f As Single
                f = objWorksheet.Range("I19", Type.Missing).Value()
                Dim k As Integer
                Dim x As String
                Dim y As String
                For k = 5 To 16
                    x = "I" & k
                    y = "J" & k
                    Try
                        ' Dash cells are skipped before comparing. If every month is a dash, MAX
                        ' returns 0, nothing matches, and J19 stays empty.
                        If Not CStr(objWorksheet.Range(x, Type.Missing).Value) = "-" Then
                            ' Comparison happens against the rounded whole-number speeds written
                            ' earlier, so an exact equality with the MAX result is expected. Any
                            ' cell whose comparison throws is skipped by the Catch below.
                            If objWorksheet.Range(x, Type.Missing).Value = f Then
                                objWorksheet.Range("J19", Type.Missing).Value = objWorksheet.Range(y, Type.Missing).Value
                                Exit For
                            End If
                        End If

                    Catch ex As Exception

                    End Try

                Next
                ' Evaporation in column K gets a yearly total only.
                objWorksheet.Range("K17", Type.Missing).Formula = "=sum(K5:K16)"
                ' Shades the whole H18:K19 block first. The next two lines must come after it to
                ' turn I19 and J19 back to white, since those cells hold the wind maximum and its
                ' paired value.
                objWorksheet.Range("H18", "K19").Interior.ColorIndex = 15
                objWorksheet.Range("I19", Type.Missing).Interior.ColorIndex = 2 'White
                objWorksheet.Range("J19", Type.Missing).Interior.ColorIndex = 2
                objWorksheet.Range("I17", Type.Missing).Interior.ColorIndex = 15
                objWorksheet.Range("J17", Type.Missing).Interior.ColorIndex = 15
                ' Shows Excel with the finished sheet.
                objExcel.Visible = True
                objWorksheet.Activate() 'it Is best to do this just before release, So the User will be able To be use EXCEL.
            Catch ex As Exception
                MsgBox(GetMsgByCode_Lang("_0135", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information, GetMsgByCode_Lang("_0136", GetRegKey("Software\Lordabex\AWS\Config", "language")))
                objWorkbook.Close(False)
                objExcel.Quit()
                Exit Sub

            End Try
        Catch ex As Exception
            ' Failures outside the data block, such as while laying out headers, only show a
            ' localized message.
            MsgBox(GetMsgByCode_Lang("_0137", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)

        End Try
        
    End Sub

    ''' <summary>
    ''' Applies the form captions for the stored language, then preselects the current year. Each
    ''' step has its own Try, so a failure in one does not stop the other.
    ''' </summary>
    Private Sub frmYearlyReport_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Any stored value other than "English" (compared case-insensitively under Option
            ' Compare Text) selects the Farsi captions, including a missing or unreadable value.
            If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                setToEnglish()
            Else
                setTofarsi()
            End If

        Catch ex As Exception

        End Try

        Try
            ' Selects the current year only if the combo list holds it as the matching string.
            cmbYear.SelectedItem = CStr(DateTime.Now.Year)
            ' The bar stays hidden until a report loop starts.
            Me.ProgressBar1.Visible = False

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Wired to btnPrint. It builds the same sheet as btnReport_Click, step for step, then previews
    ''' the sheet and sends it to the printer. Any change to the layout, columns or totals has to be
    ''' made in both handlers to keep the two outputs alike.
    ''' </summary>
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        Control.CheckForIllegalCrossThreadCalls = False

        Try
            Dim guid As New Guid("00024500-0000-0000-C000-000000000046")
            Dim t As Type = Type.GetTypeFromCLSID(guid)
            Dim objExcel As Microsoft.Office.Interop.Excel.Application
            Dim objWorkbooks As Microsoft.Office.Interop.Excel.Workbooks
            Dim objWorkbook As Microsoft.Office.Interop.Excel._Workbook
            Dim objWorksheets As Microsoft.Office.Interop.Excel.Sheets
            Dim objWorksheet As Microsoft.Office.Interop.Excel._Worksheet

            Try
                ' Same start-up and install check as the report handler. Here a Nothing result
                ' only shows a message before returning.
                objExcel = CreateObject("Excel.Application")
                If objExcel Is Nothing Then
                    MsgBox("ERROR: EXCEL couldn't be started!")
                    Exit Sub
                End If
            Catch ex As Exception
                MsgBox("Please install Microsoft office excel.", MsgBoxStyle.Information)
                Exit Sub
            End Try

            objExcel.Visible = False
            objWorkbooks = objExcel.Workbooks
            objWorkbook = objWorkbooks.Add
            objWorksheets = objWorkbook.Worksheets
            objWorksheet = objWorksheets.Item(1)

            If objWorksheet Is Nothing Then
                MsgBox("Can not create worksheet.", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            Dim intYear As Integer
            ' Converts the chosen year exactly as the report handler does, so both buttons query
            ' the same year for the same selection.
            intYear = Me.cmbYear.SelectedItem
            objWorksheet.Cells.HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignCenter
            objWorksheet.Cells.VerticalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignCenter

            objWorksheet.Range("A3", "K4").Font.Bold = True
            objWorksheet.Range("B1", Type.Missing).Value = GetMsgByCode_Lang("_0117", GetRegKey("Software\Lordabex\AWS\Config", "language")) & " " & intYear.ToString & "  " & GetMsgByCode_Lang("_0118", GetRegKey("Software\Lordabex\AWS\Config", "language")) & "  " & stProvince & "  " & GetMsgByCode_Lang("_0119", GetRegKey("Software\Lordabex\AWS\Config", "language")) & "  " & stName

            objWorksheet.Range("B3", Type.Missing).ColumnWidth = 5
            objWorksheet.Range("C3", Type.Missing).ColumnWidth = 5
            objWorksheet.Range("D3", Type.Missing).ColumnWidth = 5
            objWorksheet.Range("E3", Type.Missing).ColumnWidth = 5
            objWorksheet.Range("F3", Type.Missing).ColumnWidth = 5
            objWorksheet.Range("G3", Type.Missing).ColumnWidth = 5
            objWorksheet.Range("K3", Type.Missing).ColumnWidth = 5
            objWorksheet.Range("H3", Type.Missing).ColumnWidth = 12
            objWorksheet.Range("K3", Type.Missing).ColumnWidth = 6
            objWorksheet.Range("A3", Type.Missing).ColumnWidth = 15

            objWorksheet.Range("B1", "L1").MergeCells = True
            objWorksheet.Range("B3", "D3").MergeCells = True
            objWorksheet.Range("E3", "G3").MergeCells = True
            objWorksheet.Range("H3", "H4").MergeCells = True
            objWorksheet.Range("I3", "J3").MergeCells = True
            objWorksheet.Range("K3", "K4").MergeCells = True
            objWorksheet.Range("A3", "A4").MergeCells = True

            objWorksheet.Cells(3, 1) = GetMsgByCode_Lang("_0120", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            ' Dashes prefill the month grid before the data loop, which keeps missing months as
            ' dashes and out of the aggregate formulas.
            objWorksheet.Range("B5", "K16").Value = "-"
            objWorksheet.Cells(3, 2) = GetMsgByCode_Lang("_0121", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            objWorksheet.Cells(3, 5) = GetMsgByCode_Lang("_0122", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            objWorksheet.Cells(3, 8) = GetMsgByCode_Lang("_0123", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            objWorksheet.Cells(3, 9) = GetMsgByCode_Lang("_0124", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            objWorksheet.Cells(3, 11) = GetMsgByCode_Lang("_0125", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            objWorksheet.Cells(4, 2) = GetMsgByCode_Lang("_0126", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            objWorksheet.Cells(4, 3) = GetMsgByCode_Lang("_0127", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            objWorksheet.Cells(4, 4) = GetMsgByCode_Lang("_0128", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            objWorksheet.Cells(4, 5) = GetMsgByCode_Lang("_0126", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            objWorksheet.Cells(4, 6) = GetMsgByCode_Lang("_0127", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            objWorksheet.Cells(4, 7) = GetMsgByCode_Lang("_0128", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            objWorksheet.Cells(4, 8) = GetMsgByCode_Lang("_0129", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            objWorksheet.Cells(4, 9) = GetMsgByCode_Lang("_0130", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            objWorksheet.Cells(4, 10) = GetMsgByCode_Lang("_0131", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            objWorksheet.Cells(5, 1) = "January"
            objWorksheet.Cells(6, 1) = "February"
            objWorksheet.Cells(7, 1) = "March"
            objWorksheet.Cells(8, 1) = "April"
            objWorksheet.Cells(9, 1) = "May"
            objWorksheet.Cells(10, 1) = "June"
            objWorksheet.Cells(11, 1) = "July"
            objWorksheet.Cells(12, 1) = "August"
            objWorksheet.Cells(13, 1) = "September"
            objWorksheet.Cells(14, 1) = "October"
            objWorksheet.Cells(15, 1) = "November"
            objWorksheet.Cells(16, 1) = "December"
            objWorksheet.Range("A3", "K19").Cells.Borders.LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlDash
            objWorksheet.Range("A3", "K19").Cells.BorderAround(Microsoft.Office.Interop.Excel.XlLineStyle.xlDouble, Microsoft.Office.Interop.Excel.XlBorderWeight.xlThick, Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic)

            Dim intRow As Integer
            Try

                '----------------------------------show monthly report------------------
                DatabaseLayer.tblDaily_YearReport(tblSensors_Main_Ref, stWmocode, intYear)
                ' Empty results skip the progress bar and data loop, but the printed sheet still
                ' gets its headers, labels and summary rows.
                If tblSensors_Main_Ref.Rows.Count > 0 Then
                    Me.ProgressBar1.Visible = True
                    Me.ProgressBar1.Minimum = 0
                    Me.ProgressBar1.Maximum = tblSensors_Main_Ref.Rows.Count - 1

                    For intRow = 0 To tblSensors_Main_Ref.Rows.Count - 1
                        Try
                            If Not IsDBNull(tblSensors_Main_Ref.Rows(intRow).Item("AirTemperatureMin")) Then
                                objWorksheet.Cells(tblSensors_Main_Ref.Rows(intRow).Item("MONTHs") + 4, 2) = Math.Round(tblSensors_Main_Ref.Rows(intRow).Item("AirTemperatureMin"), 1)
                            End If
                            If Not IsDBNull(tblSensors_Main_Ref.Rows(intRow).Item("AirTemperatureMax")) Then
                                objWorksheet.Cells(tblSensors_Main_Ref.Rows(intRow).Item("MONTHs") + 4, 3) = Math.Round(tblSensors_Main_Ref.Rows(intRow).Item("AirTemperatureMax"), 1)
                            End If
                            If Not IsDBNull(tblSensors_Main_Ref.Rows(intRow).Item("AirTemperatureAvg")) Then
                                objWorksheet.Cells(tblSensors_Main_Ref.Rows(intRow).Item("MONTHs") + 4, 4) = Math.Round(tblSensors_Main_Ref.Rows(intRow).Item("AirTemperatureAvg"), 1)
                            End If
                            If Not IsDBNull(tblSensors_Main_Ref.Rows(intRow).Item("HumidityMin")) Then
                                objWorksheet.Cells(tblSensors_Main_Ref.Rows(intRow).Item("MONTHs") + 4, 5) = Math.Round(tblSensors_Main_Ref.Rows(intRow).Item("HumidityMin"))
                            End If
                            If Not IsDBNull(tblSensors_Main_Ref.Rows(intRow).Item("HumidityMax")) Then
                                objWorksheet.Cells(tblSensors_Main_Ref.Rows(intRow).Item("MONTHs") + 4, 6) = Math.Round(tblSensors_Main_Ref.Rows(intRow).Item("HumidityMax"))
                            End If
                            If Not IsDBNull(tblSensors_Main_Ref.Rows(intRow).Item("HumidityAvg")) Then
                                objWorksheet.Cells(tblSensors_Main_Ref.Rows(intRow).Item("MONTHs") + 4, 7) = Math.Round(tblSensors_Main_Ref.Rows(intRow).Item("HumidityAvg"))
                            End If

                            If Not IsDBNull(tblSensors_Main_Ref.Rows(intRow).Item("RainSum")) Then
                                objWorksheet.Cells(tblSensors_Main_Ref.Rows(intRow).Item("MONTHs") + 4, 8) = Math.Round(tblSensors_Main_Ref.Rows(intRow).Item("RainSum"), 1)

                            End If
                            If Not IsDBNull(tblSensors_Main_Ref.Rows(intRow).Item("WSMax")) Then
                                objWorksheet.Cells(tblSensors_Main_Ref.Rows(intRow).Item("MONTHs") + 4, 9) = Math.Round(tblSensors_Main_Ref.Rows(intRow).Item("WSMax"))
                            End If
                            If Not IsDBNull(tblSensors_Main_Ref.Rows(intRow).Item("Evaporation")) Then
                                objWorksheet.Cells(tblSensors_Main_Ref.Rows(intRow).Item("MONTHs") + 4, 11) = Math.Round(tblSensors_Main_Ref.Rows(intRow).Item("Evaporation"), 1)
                            End If

                            Try
                                Dim maxWD As Single
                                ' Same wind lookup as in the report handler. A null WSMax makes
                                ' CSng throw, leaving column J as a dash for that month.
                                maxWD = DatabaseLayer.tblDaily_GetWDMAX(stWmocode, intYear, tblSensors_Main_Ref.Rows(intRow).Item("MONTHs"), CSng(tblSensors_Main_Ref.Rows(intRow).Item("WSMax")))
                                If IsDBNull(maxWD) Then

                                ElseIf maxWD = 99999 Then

                                Else
                                    ' Rounded to the nearest ten, for example 312 becomes 310.
                                    objWorksheet.Cells(tblSensors_Main_Ref.Rows(intRow).Item("MONTHs") + 4, 10) = Math.Round(maxWD / 10) * 10
                                End If

                            Catch ex As Exception

                            End Try

                        Catch ex As Exception

                        End Try
                        ' One progress step per data row. The bar is hidden again once all rows
                        ' are written.
                        Me.ProgressBar1.Value = intRow
                    Next
                    Me.ProgressBar1.Visible = False
                    Me.ProgressBar1.Value = 0
                End If

                objWorksheet.Cells(17, 1) = GetMsgByCode_Lang("_0133", GetRegKey("Software\Lordabex\AWS\Config", "language")) '"جمع"
                objWorksheet.Cells(18, 1) = GetMsgByCode_Lang("_0132", GetRegKey("Software\Lordabex\AWS\Config", "language")) '"میانگین"
                objWorksheet.Cells(19, 1) = GetMsgByCode_Lang("_0134", GetRegKey("Software\Lordabex\AWS\Config", "language")) '"حداکثر"
                objWorksheet.Range("B17", Type.Missing).Formula = "=SUM(B5:B16)"
                objWorksheet.Range("B18", Type.Missing).Formula = "=AVERAGE(B5:B16)"
                Dim j As Single
                ' Rounded averages replace their formulas, so the printed row 18 shows fixed whole
                ' numbers or a dash.
                j = objWorksheet.Range("B18", Type.Missing).Value()
                If j > 99999 Or j < -99999 Then
                    objWorksheet.Range("B18", Type.Missing).Value = "-"
                Else
                    objWorksheet.Range("B18", Type.Missing).Value = Math.Round(j)
                End If

                objWorksheet.Range("B19", Type.Missing).Formula = "=MIN(B5:B16)"
                objWorksheet.Range("C17", Type.Missing).Formula = "=SUM(C5:C16)"

                objWorksheet.Range("C18", Type.Missing).Formula = "=AVERAGE(C5:C16)"
                j = objWorksheet.Range("C18", Type.Missing).Value()
                If j > 99999 Or j < -99999 Then
                    objWorksheet.Range("C18", Type.Missing).Value = "-"
                Else
                    objWorksheet.Range("C18", Type.Missing).Value = Math.Round(j)
                End If
                objWorksheet.Range("C19", Type.Missing).Formula = "=MAX(C5:C16)"
                objWorksheet.Range("D17", Type.Missing).Interior.ColorIndex = 15
                objWorksheet.Range("D18", Type.Missing).Formula = "=AVERAGE(D5:D16)"
                j = objWorksheet.Range("D18", Type.Missing).Value()
                If j > 99999 Or j < -99999 Then
                    objWorksheet.Range("D18", Type.Missing).Value = "-"
                Else
                    objWorksheet.Range("D18", Type.Missing).Value = Math.Round(j)
                End If

                objWorksheet.Range("D19", Type.Missing).Interior.ColorIndex = 15
                objWorksheet.Range("E17", Type.Missing).Formula = "=SUM(E5:E16)"
                objWorksheet.Range("E18", Type.Missing).Formula = "=AVERAGE(E5:E16)"

                j = objWorksheet.Range("E18", Type.Missing).Value()
                If j > 99999 Or j < -99999 Then
                    objWorksheet.Range("E18", Type.Missing).Value = "-"
                Else
                    objWorksheet.Range("E18", Type.Missing).Value = Math.Round(j)
                End If

                objWorksheet.Range("E19", Type.Missing).Formula = "=MIN(E5:E16)"
                objWorksheet.Range("F17", Type.Missing).Formula = "=SUM(F5:F16)"

                objWorksheet.Range("F18", Type.Missing).Formula = "=AVERAGE(F5:F16)"
                objWorksheet.Range("F18", Type.Missing).Formula = "=AVERAGE(F5:F16)"
                j = objWorksheet.Range("F18", Type.Missing).Value()
                If j > 99999 Or j < -99999 Then
                    objWorksheet.Range("F18", Type.Missing).Value = "-"
                Else
                    objWorksheet.Range("F18", Type.Missing).Value = Math.Round(j)
                End If

                objWorksheet.Range("F19", Type.Missing).Formula = "=MAX(F5:F16)"
                objWorksheet.Range("G17", Type.Missing).Interior.ColorIndex = 15
                objWorksheet.Range("G18", Type.Missing).Formula = "=AVERAGE(G5:G16)"
                j = objWorksheet.Range("G18", Type.Missing).Value()
                If j > 99999 Or j < -99999 Then
                    objWorksheet.Range("G18", Type.Missing).Value = "-"
                Else
                    objWorksheet.Range("G18", Type.Missing).Value = Math.Round(j)
                End If
                objWorksheet.Range("G19", Type.Missing).Interior.ColorIndex = 15
                objWorksheet.Range("H17", Type.Missing).Formula = "=SUM(H5:H16)"

                ' Yearly wind maximum and its paired column J value are located in the same way as
                ' in the report handler: the first month matching the MAX result wins.
                objWorksheet.Range("I19", Type.Missing).Formula = "=MAX(I5:I16)"
                Dim f As Single
                f = objWorksheet.Range("I19", Type.Missing).Value()
                Dim k As Integer
                Dim x As String
                Dim y As String
                For k = 5 To 16
                    x = "I" & k
                    y = "J" & k
                    Try
                        If Not CStr(objWorksheet.Range(x, Type.Missing).Value) = "-" Then
                            If objWorksheet.Range(x, Type.Missing).Value = f Then
                                objWorksheet.Range("J19", Type.Missing).Value = objWorksheet.Range(y, Type.Missing).Value
                                Exit For
                            End If
                        End If

                    Catch ex As Exception

                    End Try

                Next
                ' The summary shading below runs in the same order as in the report handler, so
                ' I19 and J19 end up white.
                objWorksheet.Range("K17", Type.Missing).Formula = "=sum(K5:K16)"
                objWorksheet.Range("H18", "K19").Interior.ColorIndex = 15
                objWorksheet.Range("I19", Type.Missing).Interior.ColorIndex = 2 'White
                objWorksheet.Range("J19", Type.Missing).Interior.ColorIndex = 2
                objWorksheet.Range("I17", Type.Missing).Interior.ColorIndex = 15
                objWorksheet.Range("J17", Type.Missing).Interior.ColorIndex = 15
                ' Excel is made visible and the sheet activated before the preview and print calls
                ' that follow the data block.
                objExcel.Visible = True
                objWorksheet.Activate() 'it Is best to do this just before release, So the User will be able To be use EXCEL.
            Catch ex As Exception
                ' On a data failure the workbook is closed unsaved and Excel quit. The return that
                ' follows skips the preview and printing.
                MsgBox(GetMsgByCode_Lang("_0135", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information, GetMsgByCode_Lang("_0136", GetRegKey("Software\Lordabex\AWS\Config", "language")))
                objWorkbook.Close(False)
                objExcel.Quit()
                Exit Sub
            End Try

            ' Previews the sheet before printing, then makes sure Excel stays visible.
            objWorksheet.PrintPreview()
            objExcel.Visible = True
            ' PrintOut arguments are From = 1, To omitted and Copies = 2, so every page from the
            ' first is printed in two copies.
            objWorksheet.PrintOut(1, , 2)
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Sets the two button captions, the label and the window title from the English resource set.
    ''' The Farsi version below sets the same four texts.
    ''' </summary>
    Private Sub setToEnglish()
        Try
            btnPrint.Text = My.Resources.RsrcfrmYearlyReportEng.btnPrint
            btnReport.Text = My.Resources.RsrcfrmYearlyReportEng.btnReport
            Label2.Text = My.Resources.RsrcfrmYearlyReportEng.Label2
            Me.Text = My.Resources.RsrcfrmYearlyReportEng.Text

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Farsi counterpart of setToEnglish. It is used for every stored language value other than
    ''' English.
    ''' </summary>
    Private Sub setTofarsi()
        Try
            btnPrint.Text = My.Resources.RsrcfrmYearlyReportFarsi.btnPrint
            btnReport.Text = My.Resources.RsrcfrmYearlyReportFarsi.btnReport
            Label2.Text = My.Resources.RsrcfrmYearlyReportFarsi.Label2
            Me.Text = My.Resources.RsrcfrmYearlyReportFarsi.Text

        Catch ex As Exception

        End Try
    End Sub
End Class
