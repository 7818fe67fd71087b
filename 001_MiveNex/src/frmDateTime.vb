' Builds a station sensor report for the span chosen in DateTimePicker1 and DateTimePicker2,
' either on screen or in Excel. The report button loads pivoted rows from DatabaseLayer into a
' DataTable, binds it to the grid, passes it on through dtCrystalReport and fills the summary
' boxes for wind, humidity, temperature and rain. The Excel export fills the tblSensors_Main_Ref
' field, writes a merged title row, a header row of sensor aliases and one row per record into a
' new workbook, keeps the sheet in the worksheet field and enables btnPrint. prints repeats that
' layout in its own Excel instance, reusing tblSensors_Main_Ref without recreating it, then shows
' a print preview and quits Excel. Option Compare Text makes the string = comparisons here
' case-insensitive, which covers the registry language check and the Rain Sum column search.
Option Compare Text
Imports System.Globalization
Imports Microsoft.Office.Interop
Imports System.Threading


Public Class frmDateTime
    ''' <summary>
    ''' Holds the pivoted rows for the Excel sheet: the export handler replaces it with a new table
    ''' before each query, and prints passes that same instance to the query again.
    ''' </summary>
    Private tblSensors_Main_Ref As DataTable
    Private tblSensors_Main_Ref3 As DataTable
    ''' <summary>
    ''' Sensor list of the station, filled by GetKnownSensorsOfStation_WithoutMajazi; its row count
    ''' sets how many data columns are copied and its SensorAliasName column labels them.
    ''' </summary>
    Private tblSensorName As DataTable
    Private tblSensors_Main_Ref2 As DataTable
    ''' <summary>
    ''' Sheet last built by the export handler or by prints; prints sets it to Nothing when its
    ''' setup fails.
    ''' </summary>
    Dim worksheet As Excel._Worksheet
    Dim Printthread As Thread
    Dim reportThread As Thread

    ''' <summary>
    ''' Opens a hidden Excel instance, builds the same sheet as the export handler, shows Excel with
    ''' a print preview, then quits Excel and releases its COM object. A failure in one phase shows
    ''' a localized message and lets the later phases still run.
    ''' </summary>
    Public Sub prints()
        Dim misobj As Excel.Application

        Try
            ' If the constructor throws, misobj stays Nothing after the message, and its first use
            ' below throws into the outer catch, which clears worksheet.
            misobj = New Excel.Application
            If misobj Is Nothing Then
                MsgBox("ERROR: EXCEL couldn't be started!")
                System.Environment.ExitCode = 0
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox(GetMsgByCode_Lang("_0137", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)
        End Try
        ' Here the date uses dashes and a literal .000 suffix; the 000 is copied as text, not read
        ' from the picker's milliseconds.
        Dim strDTO As String = Format(DateTimePicker2.Value, "yyyy-MM-dd HH:mm:ss.000")
        Dim strDTI As String = Format(DateTimePicker1.Value, "yyyy-MM-dd HH:mm:ss.000")
        Try
            misobj.Visible = False
            Dim excelBooks As Excel.Workbooks
            Dim excelBook As Excel._Workbook
            excelBooks = misobj.Workbooks
            ' The xlWBATWorksheet template gives a workbook with a single sheet, so Item(1) is
            ' that sheet.
            excelBook = excelBooks.Add(Excel.XlWBATemplate.xlWBATWorksheet)
            Dim excelSheets As Excel.Sheets = excelBook.Worksheets
            worksheet = CType(excelSheets.Item(1), Excel._Worksheet)
            If worksheet Is Nothing Then
                MsgBox("Can not create worksheet.", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            Try

                Dim CI As New CultureInfo("en-US")
                ' Title: localized text pieces joined with province, station name, the
                ' DateTimePicker1 text and the DateTimePicker2 text; the language key is read from
                ' the registry again for each piece.
                worksheet.Range("A1").Value = GetMsgByCode_Lang("_0178", GetRegKey("Software\Lordabex\AWS\Config", "language")) + _
                    stProvince.ToString + GetMsgByCode_Lang("_0159", GetRegKey("Software\Lordabex\AWS\Config", "language")) + _
                    stName.ToString + GetMsgByCode_Lang("_0156", GetRegKey("Software\Lordabex\AWS\Config", "language")) + _
                    strDTI.ToString + GetMsgByCode_Lang("_0157", GetRegKey("Software\Lordabex\AWS\Config", "language")) + _
                    strDTO.ToString
                ' Merging A1:I1 lets the title span the first nine columns.
                worksheet.Range("A1", "I1").MergeCells = True
                ' The DateTimePicker1 text is the first bound and DateTimePicker2 the second; if
                ' the call fails, the message is shown and the sheet is still built from whatever
                ' the table holds.
                DatabaseLayer.usp_Report_By_Sensor_with_Pivot_Datetime(tblSensors_Main_Ref, stWmocode, strDTI, strDTO)
            Catch ex2 As Exception
                MsgBox("SP Error 4 DateTime" + ex2.Message)
            End Try
            Try
                worksheet.Cells.HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
                worksheet.Cells.VerticalAlignment = Excel.XlHAlign.xlHAlignCenter
                worksheet.Range("A1").ColumnWidth = 20
                worksheet.Range("B1").ColumnWidth = 20
                worksheet.Range("C1").ColumnWidth = 20
                worksheet.Range("E1").ColumnWidth = 20
                worksheet.Range("D1").ColumnWidth = 20
                worksheet.Range("H1").ColumnWidth = 20
                worksheet.Range("G1").ColumnWidth = 20
                worksheet.Range("F1").ColumnWidth = 20
                worksheet.Range("I1").ColumnWidth = 20
                worksheet.Range("J1").ColumnWidth = 20
                worksheet.Range("K1").ColumnWidth = 20
                worksheet.Cells(2, 1) = "Date/Time"
                ' The end text is parsed back only to take its month, which selects the sensor
                ' list used for the header and for the column count.
                Dim timeofstation As Date = CDate(strDTO)
                DatabaseLayer.GetKnownSensorsOfStation_WithoutMajazi(tblSensorName, stWmocode, timeofstation.Month)
                ' Row 1 is the title and row 2 the header: Date/Time in column A, then sensor j of
                ' the list in column j + 2.
                For j As Integer = 0 To tblSensorName.Rows.Count - 1
                    worksheet.Cells(2, j + 2) = tblSensorName.Rows(j).Item("SensorAliasName").ToString
                Next
                ProgressBar1.Visible = True
                ProgressBar1.Minimum = 0
                Try
                    ' With no rows this is -1, which the ProgressBar rejects; the empty catch
                    ' keeps the old maximum, and the loop below then does nothing.
                    ProgressBar1.Maximum = tblSensors_Main_Ref.Rows.Count - 1
                Catch ex2 As Exception

                End Try
                For k As Integer = 0 To tblSensors_Main_Ref.Rows.Count - 1
                    ' The bound is inclusive, so Count + 1 columns are copied: the time column
                    ' plus one per sensor. With 3 sensors, l runs 0 to 3 into columns A to D, and
                    ' data row k lands on sheet row k + 3. Headers match only if the pivot columns
                    ' follow the sensor list's order; if the pivot has fewer columns, Item(l)
                    ' throws and the catch below shows its message.
                    For l As Integer = 0 To tblSensorName.Rows.Count
                        worksheet.Cells(k + 3, l + 1) = tblSensors_Main_Ref.Rows(k).Item(l)
                    Next
                    ' k never exceeds Rows.Count - 1, the maximum set above.
                    ProgressBar1.Value = k
                Next
                ProgressBar1.Visible = False
                ProgressBar1.Value = 0
                misobj.Visible = True
                worksheet.Activate()
            Catch ex2 As Exception
                MsgBox(GetMsgByCode_Lang("_0135", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)
            End Try
        Catch ex3 As Exception
            worksheet = Nothing
            MsgBox(GetMsgByCode_Lang("_0137", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)
        End Try
        ' Runs even after failures above; if worksheet is Nothing, PrintPreview throws and the
        ' empty catch skips the quit and release as well.
        Try
            misobj.Visible = True
            worksheet.PrintPreview()
            misobj.Visible = False
            ' With alerts off, Quit does not ask to save the new unsaved workbook.
            misobj.DisplayAlerts = False
            misobj.Quit()
            System.Runtime.InteropServices.Marshal.ReleaseComObject(misobj)
        Catch ex5 As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The language value is compared case-insensitively; any value other than English gives the
    ''' Farsi texts, and an exception leaves the designer texts.
    ''' </summary>
    Private Sub frmDateTime_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                Me.setToEnglish()
            Else
                Me.setToFarsi()
            End If
        Catch ex As Exception

        End Try
        ' Caps the designer size to the primary screen's working area so the form fits on smaller
        ' displays.
        Me.Width = Math.Min(Me.Width, System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width)
        Me.Height = Math.Min(Me.Height, System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Height)
    End Sub
    ''' <summary>
    ''' Loads the report into the grid and recomputes the summary boxes from the same DataTable.
    ''' Each statistic has its own Try, so a missing column or an empty result leaves its box at -,
    ''' except in the cases noted below.
    ''' </summary>
    Private Sub tsbReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbReport.Click

        Dim dt As New DataTable

        ' Two spaces separate date and time here; in a custom format, / and : become the current
        ' culture's separators.
        Dim strDTO As String = Format(DateTimePicker2.Value, "yyyy/MM/dd  HH:mm:ss")
        Dim strDTI As String = Format(DateTimePicker1.Value, "yyyy/MM/dd  HH:mm:ss")
        Try
            ' report by type
            '------REPORT------
            DatabaseLayer.usp_Report_By_Sensor_with_Pivot_Datetime(dt, stWmocode, strDTI, strDTO)
            DataGridView1.DataSource = Nothing
            DataGridView1.DataSource = dt
            ' The format takes effect only if column 0 holds DateTime values; the width fits that
            ' text.
            DataGridView1.Columns(0).DefaultCellStyle.Format = "yyyy/MM/dd HH:mm:ss"
            DataGridView1.Columns(0).Width = 125
            ' The table shown in the grid and the one stored in dtCrystalReport are the same
            ' object.
            CurrentReportType = ReportTypeType.onDate
            dtCrystalReport = dt

        Catch ex As Exception
            ' After a failure the grid keeps the previous result, while the statistics below run
            ' on the empty dt.
            MsgBox("there is not any value in this range." + ex.Message)
        End Try
        lblCount.Text = DataGridView1.RowCount.ToString & "Rows count "
        lblCount.Text = DataGridView1.RowCount.ToString & "  Rows "

        'set textboxes to null
        txtmaxwindspeed.Text = "-"
        ' Reset first so a statistic that cannot be computed shows - rather than the previous
        ' report's value.
        txtavgws.Text = "-"
        txtmaxwd.Text = "-"
        txtavgwd.Text = "-"
        txtminhumidity.Text = "-"
        txtmaxhumidity.Text = "-"
        txtmaxtemp.Text = "-"
        txtmintemp.Text = "-"
        txtSumRain.Text = "-"
        ' An exception that escapes an inner fallback lands in this empty catch and skips every
        ' later statistic in the block, so the temperature and rain boxes then stay -.
        Try
            'measurment of tempreture and humidity and & wind speed
            Try
                ' Average of the non-null wind speeds, rounded to a whole number with Math.Round's
                ' default to-even rule: 2.5 gives 2 and 3.5 gives 4. An empty set makes Average
                ' throw, and the box stays -.
                txtavgws.Text = Math.Round((Aggregate windspeedAVG In dt.AsEnumerable() _
                                         Where Not Microsoft.VisualBasic.IsDBNull(windspeedAVG("Wind Speed")) _
                                         Into Average(windspeedAVG.Field(Of Double)("Wind Speed")))).ToString
            Catch ex As Exception
            End Try
            Try
                ' Tries the rel. humidity column first; if it is missing, the catch retries with
                ' Humidity, and if that also fails the exception escapes to the outer Try.
                txtminhumidity.Text = CStr(Math.Round((From tbltem In dt.AsEnumerable() _
               Where Not Microsoft.VisualBasic.IsDBNull(tbltem("rel. humidity")) _
               Select tbltem.Field(Of Double)("rel. humidity")).Min
                   ))
            Catch ex As Exception
                txtminhumidity.Text = CStr(Math.Round((From tbltem In dt.AsEnumerable() _
               Where Not Microsoft.VisualBasic.IsDBNull(tbltem("Humidity")) _
               Select tbltem.Field(Of Double)("Humidity")).Min
                   ))

            End Try

            Try
                txtmaxhumidity.Text = CStr(Math.Round((From tbltem In dt.AsEnumerable() _
                 Where Not Microsoft.VisualBasic.IsDBNull(tbltem("rel. humidity")) _
                 Select tbltem.Field(Of Double)("rel. humidity")).Max
                     ))
            Catch ex As Exception
                txtmaxhumidity.Text = CStr(Math.Round((From tbltem In dt.AsEnumerable() _
                 Where Not Microsoft.VisualBasic.IsDBNull(tbltem("Humidity")) _
                 Select tbltem.Field(Of Double)("Humidity")).Max
                     ))
            End Try

            Try
                ' Rounded to one decimal, so -3.46 gives -3.5; Min on an empty set throws as with
                ' the other statistics.
                txtmintemp.Text = CStr(Math.Round((From tbltem In dt.AsEnumerable() _
                Where Not Microsoft.VisualBasic.IsDBNull(tbltem("Air Temperature")) _
                Select tbltem.Field(Of Double)("Air Temperature")).Min(), 1)
                    )
            Catch ex As Exception
                txtmintemp.Text = CStr(Math.Round((From tbltem In dt.AsEnumerable() _
                Where Not Microsoft.VisualBasic.IsDBNull(tbltem("Temperature")) _
                Select tbltem.Field(Of Double)("Temperature")).Min(), 1)
                    )
            End Try

            Try
                txtmaxtemp.Text = CStr(Math.Round((From tbltem In dt.AsEnumerable() _
                Where Not Microsoft.VisualBasic.IsDBNull(tbltem("Air Temperature")) _
                Select tbltem.Field(Of Double)("Air Temperature")).Max(), 1)
                    )
            Catch ex As Exception
                txtmaxtemp.Text = CStr(Math.Round((From tbltem In dt.AsEnumerable() _
                Where Not Microsoft.VisualBasic.IsDBNull(tbltem("Temperature")) _
                Select tbltem.Field(Of Double)("Temperature")).Max(), 1)
                    )
            End Try

            'measurment of rainsum 
            '--------------------
            'Declaration of a VariableName as boolean and make it true/false
            Dim IsSelect As Boolean = False
            'Declaration of any Variable and assign the datatype as integer/string any type
            Dim i As Integer
            ' Column names are compared case-insensitively under Option Compare Text.
            For i = 0 To dt.Columns.Count - 1
                'Here checking the columnname
                If dt.Columns(i).ColumnName = "Rain Sum" Then
                    IsSelect = True
                    Exit For
                End If
            Next
            ' With a Rain Sum column the largest of its values is shown; otherwise the Rain values
            ' are added, so 0.2, 0.5 and a null give 0.7. A sum over no values is 0, so the box
            ' then shows 0.
            If IsSelect Then
                txtSumRain.Text = Math.Round((From tbltem In dt.AsEnumerable() _
                        Where Not Microsoft.VisualBasic.IsDBNull(tbltem("Rain Sum")) _
                        Select tbltem.Field(Of Double)("Rain Sum")).Max(), 1).ToString
            Else
                txtSumRain.Text = Math.Round((Aggregate RainList In dt.AsEnumerable() _
                             Where Not Microsoft.VisualBasic.IsDBNull(RainList("Rain")) _
                             Into Sum(RainList.Field(Of Double)("Rain"))), 1).ToString
            End If

        Catch ex As Exception

        End Try
        'measurment of wind direction vs wind speed
        '---------------------------------------------
        Try
            ' Deferred query: each windirectionresults(i) below runs it again to reach element i.
            Dim windirectionresults = (From tbltem In dt.AsEnumerable() _
                         Where Not Microsoft.VisualBasic.IsDBNull(tbltem("Wind Direction")) _
                        Select tbltem.Field(Of Double)("Wind Direction"))

            ' Av starts with one element and grows with ReDim Preserve, each Double narrowed to
            ' Single. With no direction it stays a single 0, so Length > 1 needs at least two
            ' readings before RadMean is called; otherwise the box keeps -.
            Dim Av(0) As Single
            For i As Integer = 0 To windirectionresults.Count - 1
                ReDim Preserve Av(i)
                Av(i) = windirectionresults(i)
            Next
            If Av.Length > 1 Then

                txtavgwd.Text = Math.Round(RadMean(Av))
            End If
            Try

            Catch ex As Exception
                txtavgwd.Text = "-"
            End Try
            Dim maxws As Double
            ' Max throws on an empty set, so with no wind speed the outer catch leaves both
            ' maximum boxes at -.
            maxws = (From tbltem In dt.AsEnumerable() _
                     Where Not Microsoft.VisualBasic.IsDBNull(tbltem("Wind Speed")) _
                    Select tbltem.Field(Of Double)("Wind Speed")).Max()
            txtmaxwindspeed.Text = CStr(maxws)
            ' Rows are filtered on wind speed only. Because the query is deferred, a null
            ' direction on such a row throws while For Each fetches it, outside the inner Try, and
            ' ends the loop in the outer catch.
            Dim winddirspe = (From tbltem In dt.AsEnumerable() _
                     Where Not Microsoft.VisualBasic.IsDBNull(tbltem("Wind Speed")) _
                    Select wd = tbltem.Field(Of Double)("Wind Direction"), _
                                    ws = tbltem.Field(Of Double)("Wind Speed"))
            For Each secInfo In winddirspe
                Try
                    ' Every row that matches the maximum overwrites the box, so the last one wins.
                    ' The direction is rounded to the nearest ten with the to-even rule: 247 gives
                    ' 250 and 245 gives 240.
                    If secInfo.ws = maxws Then
                        txtmaxwd.Text = CStr(Math.Round(secInfo.wd / 10) * 10)

                    End If
                Catch

                End Try

            Next


        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Builds the same sheet layout as prints, but with a fresh tblSensors_Main_Ref and
    ''' slash-separated dates, and it leaves Excel open and visible with no Quit or release. Unless
    ''' the outer setup throws, btnPrint is enabled at the end, and its handler rebuilds the sheet
    ''' in a new Excel instance.
    ''' </summary>
    Private Sub tsbExporttoExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbExporttoExcel.Click

        Dim misobj As Excel.Application

        Try
            misobj = New Excel.Application
            If misobj Is Nothing Then
                MsgBox("ERROR: EXCEL couldn't be started!")
                System.Environment.ExitCode = 0
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox(GetMsgByCode_Lang("_0137", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)
        End Try
        Dim strDTO As String = Format(DateTimePicker2.Value, "yyyy/MM/dd HH:mm:ss")
        Dim strDTI As String = Format(DateTimePicker1.Value, "yyyy/MM/dd HH:mm:ss")
        Try
            misobj.Visible = False
            Dim excelBooks As Excel.Workbooks
            Dim excelBook As Excel._Workbook
            excelBooks = misobj.Workbooks
            excelBook = excelBooks.Add(Excel.XlWBATemplate.xlWBATWorksheet)
            Dim excelSheets As Excel.Sheets = excelBook.Worksheets
            worksheet = CType(excelSheets.Item(1), Excel._Worksheet)
            If worksheet Is Nothing Then
                MsgBox("Can not create worksheet.", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            Try

                Dim CI As New CultureInfo("en-US")
                worksheet.Range("A1").Value = GetMsgByCode_Lang("_0178", GetRegKey("Software\Lordabex\AWS\Config", "language")) + _
                    stProvince.ToString + GetMsgByCode_Lang("_0159", GetRegKey("Software\Lordabex\AWS\Config", "language")) + _
                    stName.ToString + GetMsgByCode_Lang("_0156", GetRegKey("Software\Lordabex\AWS\Config", "language")) + _
                    strDTI.ToString + GetMsgByCode_Lang("_0157", GetRegKey("Software\Lordabex\AWS\Config", "language")) + _
                    strDTO.ToString
                worksheet.Range("A1", "I1").MergeCells = True
                ' A new table each time keeps earlier exports out of this one; prints later passes
                ' this same instance to the query again.
                tblSensors_Main_Ref = New DataTable
                DatabaseLayer.usp_Report_By_Sensor_with_Pivot_Datetime(tblSensors_Main_Ref, stWmocode, strDTI, strDTO)
            Catch ex2 As Exception
                MsgBox("SP Error 4 DateTime" + ex2.Message)
            End Try
            Try
                worksheet.Cells.HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
                worksheet.Cells.VerticalAlignment = Excel.XlHAlign.xlHAlignCenter
                worksheet.Range("A1").ColumnWidth = 20
                worksheet.Range("B1").ColumnWidth = 20
                worksheet.Range("C1").ColumnWidth = 20
                worksheet.Range("E1").ColumnWidth = 20
                worksheet.Range("D1").ColumnWidth = 20
                worksheet.Range("H1").ColumnWidth = 20
                worksheet.Range("G1").ColumnWidth = 20
                worksheet.Range("F1").ColumnWidth = 20
                worksheet.Range("I1").ColumnWidth = 20
                worksheet.Range("J1").ColumnWidth = 20
                worksheet.Range("K1").ColumnWidth = 20
                worksheet.Cells(2, 1) = "Date/Time"
                ' CDate parses the slash-formatted end text back under the current culture, and
                ' only its month is used.
                Dim timeofstation As Date = CDate(strDTO)
                DatabaseLayer.GetKnownSensorsOfStation_WithoutMajazi(tblSensorName, stWmocode, timeofstation.Month)
                For j As Integer = 0 To tblSensorName.Rows.Count - 1
                    worksheet.Cells(2, j + 2) = tblSensorName.Rows(j).Item("SensorAliasName").ToString
                Next
                ProgressBar1.Visible = True
                ProgressBar1.Minimum = 0
                Try
                    ProgressBar1.Maximum = tblSensors_Main_Ref.Rows.Count - 1
                Catch ex2 As Exception

                End Try
                For k As Integer = 0 To tblSensors_Main_Ref.Rows.Count - 1
                    For l As Integer = 0 To tblSensorName.Rows.Count
                        worksheet.Cells(k + 3, l + 1) = tblSensors_Main_Ref.Rows(k).Item(l)
                    Next
                    ProgressBar1.Value = k
                Next
                ProgressBar1.Visible = False
                ProgressBar1.Value = 0
                misobj.Visible = True
                worksheet.Activate()
            Catch ex2 As Exception
                MsgBox(GetMsgByCode_Lang("_0135", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)
            End Try


            btnPrint.Enabled = True
        Catch ex3 As Exception
            MsgBox(GetMsgByCode_Lang("_0137", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Try
            ' prints runs on this thread, so the handler waits until it returns. The form does not
            ' respond meanwhile, so the button cannot start a second run.
            prints()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' frmreportChart is the form's default instance here, so repeated calls show the same window
    ''' while it stays open.
    ''' </summary>
    Private Sub tsbChart_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmreportChart.Show()
    End Sub
    ''' <summary>
    ''' Each control takes its English resource string in turn; if one access throws, the controls
    ''' after it keep their current text.
    ''' </summary>
    Private Sub setToEnglish()
        Try
            Label2.Text = My.Resources.RsrcFrmDatetimeReportEng.Label2
            Label1.Text = My.Resources.RsrcFrmDatetimeReportEng.Label1
            GroupBox1.Text = My.Resources.RsrcFrmDatetimeReportEng.GroupBox1
            tsbReport.Text = My.Resources.RsrcFrmDatetimeReportEng.tsbReport
            tsbExporttoExcel.Text = My.Resources.RsrcFrmDatetimeReportEng.tsbExporttoExcel
            btnPrint.Text = My.Resources.RsrcFrmDatetimeReportEng.btnPrint
            GroupBox2.Text = My.Resources.RsrcFrmDatetimeReportEng.GroupBox2
            Label3.Text = My.Resources.RsrcFrmDatetimeReportEng.Label3
            Label12.Text = My.Resources.RsrcFrmDatetimeReportEng.Label12
            Label10.Text = My.Resources.RsrcFrmDatetimeReportEng.Label10
            Label4.Text = My.Resources.RsrcFrmDatetimeReportEng.Label4
            Label5.Text = My.Resources.RsrcFrmDatetimeReportEng.Label5
            Label9.Text = My.Resources.RsrcFrmDatetimeReportEng.Label9
            Label7.Text = My.Resources.RsrcFrmDatetimeReportEng.Label7
            Label8.Text = My.Resources.RsrcFrmDatetimeReportEng.Label8
            Label14.Text = My.Resources.RsrcFrmDatetimeReportEng.Label14
            Me.Text = My.Resources.RsrcFrmDatetimeReportEng.text
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Sets the same controls in the same order as setToEnglish, from the Farsi resources.
    ''' </summary>
    Private Sub setToFarsi()
        Try
            Label2.Text = My.Resources.RsrcFrmDatetimeReportFarsi.Label2
            Label1.Text = My.Resources.RsrcFrmDatetimeReportFarsi.Label1
            GroupBox1.Text = My.Resources.RsrcFrmDatetimeReportFarsi.GroupBox1
            tsbReport.Text = My.Resources.RsrcFrmDatetimeReportFarsi.tsbReport
            tsbExporttoExcel.Text = My.Resources.RsrcFrmDatetimeReportFarsi.tsbExporttoExcel
            btnPrint.Text = My.Resources.RsrcFrmDatetimeReportFarsi.btnPrint
            GroupBox2.Text = My.Resources.RsrcFrmDatetimeReportFarsi.GroupBox2
            Label3.Text = My.Resources.RsrcFrmDatetimeReportFarsi.Label3
            Label12.Text = My.Resources.RsrcFrmDatetimeReportFarsi.Label12
            Label10.Text = My.Resources.RsrcFrmDatetimeReportFarsi.Label10
            Label4.Text = My.Resources.RsrcFrmDatetimeReportFarsi.Label4
            Label5.Text = My.Resources.RsrcFrmDatetimeReportFarsi.Label5
            Label9.Text = My.Resources.RsrcFrmDatetimeReportFarsi.Label9
            Label7.Text = My.Resources.RsrcFrmDatetimeReportFarsi.Label7
            Label8.Text = My.Resources.RsrcFrmDatetimeReportFarsi.Label8
            Label14.Text = My.Resources.RsrcFrmDatetimeReportFarsi.Label14
            Me.Text = My.Resources.RsrcFrmDatetimeReportFarsi.text
        Catch ex As Exception
        End Try
    End Sub

End Class
