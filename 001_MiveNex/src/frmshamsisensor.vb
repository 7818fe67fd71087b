' Lets the user pick sensors of the current station, load a pivoted report between two Persian
' (Shamsi) date-times, show only the chosen sensor columns in the grid, and copy the visible grid
' into a new Excel workbook. Load fills the sensor combo box, Button1 and Button3 maintain the
' chosen list, btnReport_Click queries the data and filters the grid, and export is enabled only
' after a report succeeds. The export reads the grid's column visibility, so it reflects the last
' report run, not later list edits. Option Compare Text makes every = and <> string comparison
' below case-insensitive, which affects duplicate checks and header matching.
Option Compare Text
Imports System.Net.Mail
Imports System.Threading
Imports System.Runtime.InteropServices.Marshal

Public Class frmshamsisensor

    Dim tblSensors_Main_Ref, tblSensors_Main_Ref3, tblSensorName, tblSensors_Main_Ref2 As DataTable
    ''' <summary>
    ''' Excel worksheet held at form level and filled by the export handler.
    ''' </summary>
    Dim worksheet As Microsoft.Office.Interop.Excel._Worksheet
    Dim Printthread As Thread
    Dim reportThread As Thread
    Private Sub frmDateTime_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Fills tblSensors_Main_Ref with the station's sensors for the current month; each
            ' row's SensorAliasName becomes a combo item, and those aliases are later matched
            ' against grid header text.
            Call mduMain.DatabaseLayer.GetKnownSensorsOfStation_WithoutMajazi(tblSensors_Main_Ref, stWmocode, Now.Month)
            For i As Integer = 0 To tblSensors_Main_Ref.Rows.Count - 1
                cboSensors.Items.Add(tblSensors_Main_Ref.Rows(i).Item("SensorAliasName"))
            Next
            ' With zero sensors this assignment throws, so the Catch shows the localized message
            ' and the combo stays empty.
            cboSensors.SelectedIndex = 0
        Catch ex As Exception
            MsgBox(GetMsgByCode_Lang("_0154", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)
        End Try
        ' Clamps the form to the primary screen's working area so it never opens larger than the
        ' visible desktop.
        Me.Width = Math.Min(Me.Width, Screen.PrimaryScreen.WorkingArea.Width)
        Me.Height = Math.Min(Me.Height, Screen.PrimaryScreen.WorkingArea.Height)

        Dim pr As New System.Globalization.PersianCalendar
        ' Both pickers start at today's Persian date as year/two-digit month/two-digit day, the
        ' text format concatenated with a time in the report and export handlers.
        ShamsiCalendarPicker1.Text = pr.GetYear(Now).ToString() & "/" & pr.GetMonth(Now).ToString("00") & "/" & pr.GetDayOfMonth(Now).ToString("00")
        ShamsiCalendarPicker2.Text = pr.GetYear(Now).ToString() & "/" & pr.GetMonth(Now).ToString("00") & "/" & pr.GetDayOfMonth(Now).ToString("00")
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim bolVar = False
        If List.Items.Count <> 0 Then
            For z = 0 To List.Items.Count - 1
                ' True when the list item equals the selected alias (case-insensitive under Option
                ' Compare Text), which marks it as a duplicate.
                If Not (List.Items.Item(z).ToString <> cboSensors.SelectedItem.ToString) Then
                    bolVar = True
                    Exit For
                End If
            Next
            If bolVar = False Then
                List.Items.Add(cboSensors.SelectedItem)
            Else
                MsgBox("you insert it before.")
            End If
        Else
            ' An empty list cannot hold a duplicate, so the item is added without scanning.
            List.Items.Add(cboSensors.SelectedItem)

        End If
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        List.Items.Remove(List.SelectedItem)
    End Sub

    Private Sub btnReport_Click(sender As Object, e As EventArgs) Handles btnReport.Click
        Dim tblShowReport As New DataTable
        Dim reportLoaded As Boolean = False
        ' Each bound joins a picker's Shamsi date text with the paired time picker's HH:mm:ss,
        ' giving text such as the date followed by 14:05:00.
        Dim datetimeto As String = ShamsiCalendarPicker1.Text & " " & Format(DateTimePicker1.Value, "HH:mm:ss")
        Dim datetimefrom As String = ShamsiCalendarPicker2.Text & " " & Format(DateTimePicker2.Value, "HH:mm:ss")
        Try
            If mduMain.DatabaseLayer.usp_Report_By_Sensor_with_Pivot_Datetime_shamsi(tblShowReport, stWmocode, datetimeto, datetimefrom) <> 0 Then Throw New DataException("usp_Report_By_Sensor_with_Pivot_Datetime_shamsi")
            ' Marks that the data arrived, so any later exception in the grid setup is reported as
            ' an empty range rather than a query error.
            reportLoaded = True
            DataGridView1.DataSource = Nothing
            DataGridView1.DataSource = tblShowReport
            DataGridView1.Columns.Item(0).DefaultCellStyle.Format = "yyyy/MM/dd HH:mm:ss"
            DataGridView1.Columns.Item(0).Width = 125
            ' Publishes the report kind and table in shared state outside this form.
            CurrentReportType = ReportTypeType.onDate
            dtCrystalReport = tblShowReport
            ' All columns are hidden first; the loop below re-shows DateTimes and each column
            ' whose header equals a listed sensor alias. With an empty list nothing is re-shown,
            ' so the grid and any export have no visible columns.
            For colcount As Integer = 0 To DataGridView1.Columns.Count - 1
                DataGridView1.Columns.Item(colcount).Visible = False
            Next
            For i As Integer = 0 To List.Items.Count - 1
                For j As Integer = 0 To DataGridView1.Columns.Count - 1
                    If DataGridView1.Columns.Item(j).HeaderText.ToString = "DateTimes" Then
                        DataGridView1.Columns.Item(j).Visible = True

                    End If
                    If DataGridView1.Columns.Item(j).HeaderText.ToString = List.Items(i).ToString Then
                        DataGridView1.Columns.Item(j).Visible = True
                        ' Stops at the first matching header so each listed alias reveals at most
                        ' one column.
                        Exit For
                    End If
                Next

            Next
        Catch ex As Exception
            If reportLoaded Then
                MsgBox("there is not any value in this range.")
            Else
                MsgBox(ex.Message)
            End If
            ' A failed report disables export so stale or missing grid data cannot be exported.
            btnExporttoexcel.Enabled = False
            Exit Sub
        End Try
        ' Reached only when the report did not fail.
        btnExporttoexcel.Enabled = True
    End Sub

    Private Sub btnExporttoexcel_Click(sender As Object, e As EventArgs) Handles btnExporttoexcel.Click

        ' Both start as Nothing so the Cleanup block can tell which COM objects were created
        ' before a failure.
        Dim oExcel As Microsoft.Office.Interop.Excel.Application = Nothing

        Dim oBooks As Microsoft.Office.Interop.Excel.Workbooks

        Dim oBook As Microsoft.Office.Interop.Excel._Workbook = Nothing

        Dim oSheets As Microsoft.Office.Interop.Excel.Sheets


        Try

            oExcel = New Microsoft.Office.Interop.Excel.Application
            If oExcel Is Nothing Then
                MsgBox("ERROR: EXCEL couldn't be started!")
                System.Environment.ExitCode = 0
                Exit Sub
            End If

        Catch ex As Exception
            MsgBox(GetMsgByCode_Lang("_0137", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)
            ' Constructor failure leaves oExcel as Nothing, so Cleanup has nothing to close.
            GoTo Cleanup
        End Try
        Dim ShamsiDate, shamsiAzDate As String
        shamsiAzDate = ShamsiCalendarPicker1.Text & " " & Format(DateTimePicker1.Value, "HH:mm:ss")
        ShamsiDate = ShamsiCalendarPicker2.Text & " " & Format(DateTimePicker2.Value, "HH:mm:ss")
        Try
            oExcel.Visible = False

            oBooks = oExcel.Workbooks

            oBook = oBooks.Add(Microsoft.Office.Interop.Excel.XlWBATemplate.xlWBATWorksheet)

            oSheets = oBook.Worksheets

            worksheet = CType(oSheets.Item(1), _
                                   Microsoft.Office.Interop.Excel._Worksheet
                            )

            If worksheet Is Nothing Then
                MsgBox("Can not create worksheet.", vbExclamation)
                GoTo Cleanup
            End If
            Try
                Dim excelFormat As System.Globalization.CultureInfo = New System.Globalization.CultureInfo("en-US")
                ' Row 1 holds a localized title built from province, station name and both range
                ' bounds, merged across A1:I1 below.
                worksheet.Range("A1").Value = GetMsgByCode_Lang("_0178", GetRegKey("Software\Lordabex\AWS\Config", "language")) + stProvince.ToString + GetMsgByCode_Lang("_0159", GetRegKey("Software\Lordabex\AWS\Config", "language")) + stName.ToString + GetMsgByCode_Lang("_0156", GetRegKey("Software\Lordabex\AWS\Config", "language")) + shamsiAzDate.ToString + GetMsgByCode_Lang("_0157", GetRegKey("Software\Lordabex\AWS\Config", "language")) + ShamsiDate.ToString
                worksheet.Range("A1", "I1").MergeCells = True

                tblSensors_Main_Ref = New DataTable
                Call mduMain.DatabaseLayer.usp_Report_By_Sensor_with_Pivot_Datetime_shamsi(tblSensors_Main_Ref, stWmocode, shamsiAzDate, ShamsiDate)
            Catch ex As Exception
                MsgBox("SP Error 4 DateTime" & ex.Message)
            End Try
            Try
                worksheet.Cells.HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignCenter
                worksheet.Cells.VerticalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignCenter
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

                Dim colcount, rowIndex As Integer
                colcount = -1
                ' Header row 2 gets only visible columns; colcount compacts them so hidden columns
                ' leave no gaps, e.g. grid columns 0 and 2 visible with 1 hidden land in Excel
                ' columns 1 and 2.
                For colIndex As Integer = 0 To DataGridView1.Columns.Count - 1
                    If DataGridView1.Columns(colIndex).Visible = True Then
                        colcount = colcount + 1
                        worksheet.Cells(2, colcount + 1) = DataGridView1.Columns(colIndex).HeaderText.ToString
                    End If
                Next
                colcount = -1

                ' Data starts at row 3 (grid row 0 plus 3), under the title and header rows, using
                ' the same compaction as the header loop so values line up with their headers.
                For rowIndex = 0 To DataGridView1.Rows.Count - 1

                    colcount = -1
                    For colIndex As Integer = 0 To DataGridView1.Columns.Count - 1
                        If DataGridView1.Columns(colIndex).Visible = True Then
                            colcount = colcount + 1
                            worksheet.Cells(rowIndex + 3, colcount + 1) = Convert.ToString(DataGridView1.Rows(rowIndex).Cells(colIndex).Value)
                        End If
                    Next

                Next
                ' Making Excel visible marks success; Cleanup uses Visible to decide whether to
                ' close the instance or leave it open for the user.
                oExcel.Visible = True

                worksheet.Activate()

            Catch ex As Exception
                MsgBox(GetMsgByCode_Lang("_0135", GetRegKey("Software\Lordabex\AWS\Config", "language")), vbInformation)
                GoTo Cleanup
            End Try

        Catch ex As Exception
            MsgBox(GetMsgByCode_Lang("_0137", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)
            GoTo Cleanup
        End Try
Cleanup:
        Try
            ' Only a hidden instance, meaning the export did not complete, is closed without
            ' saving and released; on success the workbook stays open and no quit is attempted.
            ' Errors here are ignored so cleanup never raises.
            If oExcel IsNot Nothing AndAlso Not oExcel.Visible Then
                If oBook IsNot Nothing Then oBook.Close(False)
                oExcel.Quit()
                ReleaseComObject(oExcel)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ShamsiCalendarPicker1_Click(sender As Object, e As EventArgs) Handles ShamsiCalendarPicker1.Click

    End Sub
End Class
