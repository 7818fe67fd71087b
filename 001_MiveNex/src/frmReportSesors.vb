' Builds a sensor report for the station in stWmocode over a range chosen with two date pickers,
' shown either in a grid or in an Excel worksheet. Each path asks the database layer for a pivoted
' table into the shared tblSensors_Main_Ref, whose first column is a date-time and whose later
' columns line up with the sensor list. The Excel paths also load that sensor list into
' tblSensorName to label the header row, then copy the cells one by one. Export leaves Excel open
' and enables Print. Print rebuilds the same sheet on a worker thread, previews it and closes
' Excel.
Option Compare Text
Imports Microsoft.Office.Interop

Public Class frmReportSesors
    ''' <summary>
    ''' Pivot result used by all three report paths. Each query refills it, and the grid report also
    ''' hands it to dtCrystalReport.
    ''' </summary>
    Dim tblSensors_Main_Ref As DataTable
    ''' <summary>
    ''' Sensor list used for the Excel header row. Its row count sets how many data columns are
    ''' copied per row.
    ''' </summary>
    Dim tblSensorName As DataTable
    ''' <summary>
    ''' Sheet of the most recent workbook made by prints or by export. Each of them overwrites it.
    ''' </summary>
    Dim worksheet As Excel._Worksheet
    Public WithEvents BUS_Interface As New clsLoggerInterface
    '#####################################################################
    Private Printthread As Threading.Thread
    ''' <summary>
    ''' Rebuilds the Excel report from scratch, shows a print preview, then closes the workbook
    ''' without saving and quits Excel.
    ''' </summary>
    Public Sub prints()

        Dim app As New Excel.Application
        If app Is Nothing Then
            MsgBox("ERROR: EXCEL couldn't be started!")
            Environment.ExitCode = 0
        Else
            app.Visible = True
            Dim workbooks As Excel.Workbooks = app.Workbooks
            Dim workbook As Excel._Workbook = workbooks.Add(Excel.XlWBATemplate.xlWBATWorksheet)
            Dim sheets As Excel.Sheets = workbook.Worksheets
            worksheet = CType(sheets.Item(1), Excel._Worksheet)
            If worksheet Is Nothing Then
                MsgBox("Can not create worksheet.", MsgBoxStyle.Exclamation)
            Else
                Dim stEndDate As String
                Dim stBeiginDate As String

                ' Picker2 gives the end and Picker1 the start. In all three paths the Picker1 text
                ' is the third argument to the pivot query and the Picker2 text is the fourth.
                stEndDate = Format(DateTimePicker2.Value, "yyyy-MM-dd HH:mm:ss.000")
                stBeiginDate = Format(DateTimePicker1.Value, "yyyy-MM-dd HH:mm:ss.000")
                worksheet.Activate()
                Try
                    Dim aCultureInfo As New System.Globalization.CultureInfo("en-US")
                    mduMain.DatabaseLayer.Report_By_Sensor_with_Pivot(tblSensors_Main_Ref, stWmocode, stBeiginDate, stEndDate)
                Catch ex As Exception
                    MsgBox("SP Error 4 DateTime" + ex.Message)
                    ' If the query fails, the new workbook is discarded and Excel is quit, so no
                    ' empty instance is left running.
                    workbook.Close(False)
                    app.Quit()
                    Exit Sub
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
                    worksheet.Cells(1, 1) = "DateTime"
                    Dim aDate As Date
                    ' The month of the end date picks which month's min/max values come with the
                    ' sensor list. For example, an end date in month 7 passes 7.
                    aDate = CDate(stEndDate)
                    mduMain.DatabaseLayer.GetKnownSensorsOfStation_WithMinMax(tblSensorName, stWmocode, aDate.Month)


                    ' Header row: sensor aliases go from column B onward, after DateTime in A.
                    For m = 0 To tblSensorName.Rows.Count - 1
                        worksheet.Cells(1, m + 2) = tblSensorName.Rows(m)("SensorAliasName").ToString
                    Next
                    ' j runs to Rows.Count inclusive, so pivot column 0 lands in column A and
                    ' sensor k in column k+2. With 3 sensors, j goes 0 to 3 and fills A to D.
                    ' Pivot columns must follow the sensor list order for the headers to match. A
                    ' pivot table with fewer columns throws and shows message _0135.
                    For i = 0 To tblSensors_Main_Ref.Rows.Count - 1
                        For j = 0 To tblSensorName.Rows.Count
                            worksheet.Cells(i + 2, j + 1) = tblSensors_Main_Ref.Rows(i)(j)
                        Next
                    Next

                Catch ex As Exception
                    MsgBox(GetMsgByCode_Lang("_0135", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)
                End Try
                Try
                    app.Visible = True
                    ' Once PrintPreview returns, the workbook is closed unsaved and Excel is quit.
                    ' Any failure in this block is ignored.
                    worksheet.PrintPreview()
                    app.Visible = False
                    workbook.Close(False)
                    app.Quit()
                Catch ex As Exception

                End Try

            End If
        End If

    End Sub
    '#####################################################################
    Private Sub tsbReport_Click(sender As Object, e As EventArgs) Handles tsbReport.Click
        ' Chart becomes available as soon as a report is requested, even if the query then fails.
        tsbChart.Enabled = True
        Try
            Dim stBeiginDate As String
            Dim stEndDate As String
            ' Names are swapped compared with the Excel paths, and so is the argument order. The
            ' query therefore gets Picker1 then Picker2, just as it does there.
            stBeiginDate = Format(DateTimePicker2.Value, "yyyy-MM-dd HH:mm:ss.000")
            stEndDate = Format(DateTimePicker1.Value, "yyyy-MM-dd HH:mm:ss.000")


            mduMain.DatabaseLayer.Report_By_Sensor_with_Pivot(tblSensors_Main_Ref, stWmocode, stEndDate, stBeiginDate)
            ' Clearing the source first makes the grid rebind and rebuild its columns, even though
            ' the same table object is assigned again.
            DataGridView1.DataSource = Nothing
            DataGridView1.DataSource = tblSensors_Main_Ref

            ' The quoted slashes stay literal whatever date separator the current culture uses.
            DataGridView1.Columns(0).DefaultCellStyle.Format = "yyyy'/'MM'/'dd HH:mm:ss"
            DataGridView1.Columns(0).Width = 125
            mduMain.CurrentReportType = mduMain.ReportTypeType.onDate
            ' The grid table is also published to dtCrystalReport, with report type onDate, for
            ' the printed report.
            dtCrystalReport = tblSensors_Main_Ref
        Catch ex As Exception
            ' Any failure ends here with one fixed message. This includes a failed query and a
            ' result with no columns, where Columns(0) throws.
            MsgBox("داده ای در این بازه زمانی وجود ندارد.")

        End Try
    End Sub

    Private Sub tsbChart_Click(sender As Object, e As EventArgs) Handles tsbChart.Click
        ' Opens the chart form. The button only becomes enabled after the report button has been
        ' used.
        frmreportChart.Show()
    End Sub

    Private Sub tsbExporttoExcel_Click(sender As Object, e As EventArgs) Handles tsbExporttoExcel.Click
        ' Builds the same sheet as prints, but leaves Excel visible and open for the user instead
        ' of previewing and quitting.
        Dim app As New Excel.Application
        If app Is Nothing Then
            MsgBox("ERROR: EXCEL couldn't be started!")
            Environment.ExitCode = 0
        Else
            app.Visible = True
            Dim workbooks As Excel.Workbooks = app.Workbooks
            Dim workbook As Excel._Workbook = workbooks.Add(Excel.XlWBATemplate.xlWBATWorksheet)
            Dim sheets As Excel.Sheets = workbook.Worksheets
            worksheet = CType(sheets.Item(1), Excel._Worksheet)
            If worksheet Is Nothing Then
                MsgBox("Can not create worksheet.", MsgBoxStyle.Exclamation)
            Else

                worksheet.Activate()
                Dim stEndDate As String
                Dim stBeiginDate As String

                stEndDate = Format(DateTimePicker2.Value, "yyyy-MM-dd HH:mm:ss.000")
                stBeiginDate = Format(DateTimePicker1.Value, "yyyy-MM-dd HH:mm:ss.000")

                Try
                    Dim aCultureInfo As New System.Globalization.CultureInfo("en-US")
                    mduMain.DatabaseLayer.Report_By_Sensor_with_Pivot(tblSensors_Main_Ref, stWmocode, stBeiginDate, stEndDate)
                Catch ex As Exception
                    MsgBox("SP Error 4 DateTime" + ex.Message)
                    workbook.Close(False)
                    app.Quit()
                    Exit Sub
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
                    worksheet.Cells(1, 1) = "DateTime"
                    Dim aDate As Date
                    aDate = CDate(stEndDate)
                    mduMain.DatabaseLayer.GetKnownSensorsOfStation_WithMinMax(tblSensorName, stWmocode, aDate.Month)
                    For m = 0 To tblSensorName.Rows.Count - 1
                        worksheet.Cells(1, m + 2) = tblSensorName.Rows(m)("SensorAliasName").ToString
                    Next
                    For i = 0 To tblSensors_Main_Ref.Rows.Count - 1
                        For j = 0 To tblSensorName.Rows.Count
                            worksheet.Cells(i + 2, j + 1) = tblSensors_Main_Ref.Rows(i)(j)
                        Next
                    Next

                Catch ex As Exception
                    MsgBox(GetMsgByCode_Lang("_0135", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)
                End Try
                ' Print is enabled even if filling the sheet failed, since prints builds its own
                ' workbook anyway.
                btnPrint.Enabled = True


            End If
        End If
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        Try
            ' Join blocks the UI thread until prints has finished its preview and quit Excel. The
            ' Try covers only creating, starting and joining the thread, because exceptions thrown
            ' inside prints stay on the worker thread.
            Printthread = New Threading.Thread(AddressOf prints)
            Printthread.Start()
            Printthread.Join()
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' No setup on load. The tables stay empty until a toolbar button runs a query.
    ''' </summary>
    Private Sub frmReportSesors_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub
End Class
