' Builds a chart report of sensor readings in Excel. On load, the form fills two combo boxes with
' sensor alias names for the station code in stWmocode. Button4 then reads samples for one or two
' of those sensors across the date range set by the two pickers, creates a workbook with a 3D line
' chart sheet, and writes the samples to Sheet1. Every sampling fetch overwrites the shared
' tblSensors_Main_Ref2, so the code fetches again each time it needs a different sensor's rows.
' The chart series are given Sheet1 ranges before those cells are filled, so the row counts must
' be computed first.
Imports System.Data.SqlClient

Public Class frmReportBySensorNameCHART
    Dim con As New SqlConnection
    Dim com As New SqlCommand
    Dim da As New SqlDataAdapter
    Dim ds As New DataSet
    Private tblSensors_Main_Ref As DataTable
    Private tblSensors_Main_Ref2 As DataTable

    Private Sub frmReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Shrinks the form to fit the primary screen's working area, but only when it is larger
        ' than that area.
        Me.Width = Math.Min(Me.Width, Screen.PrimaryScreen.WorkingArea.Width)
        Me.Height = Math.Min(Me.Height, Screen.PrimaryScreen.WorkingArea.Height)

        Try

            ' Both combo boxes get the same list, in the same row order as this result table.
            mduMain.DatabaseLayer.usp_tblJoinSensorType_LoggerModule_SelectAll_bywmocode(tblSensors_Main_Ref, stWmocode)
            For i As Integer = 0 To tblSensors_Main_Ref.Rows.Count - 1
                ComboBox1.Items.Add(tblSensors_Main_Ref.Rows(i)("SensorAliasName"))
            Next

            ' An empty result makes this selection throw. Control then goes to the catch below, so
            ' ComboBox2 stays empty.
            ComboBox1.SelectedIndex = 0
            For i As Integer = 0 To tblSensors_Main_Ref.Rows.Count - 1
                ComboBox2.Items.Add(tblSensors_Main_Ref.Rows(i)("SensorAliasName"))
            Next

            ComboBox2.SelectedIndex = 0
        Catch ex As Exception
            ' Any failure in the fetch or in filling the combos shows this one fixed message.
            ' Items already added stay in the combos.
            MsgBox("لطفا ابتدا به درستی ارتباط را برقرار کنید یا مجددا پیکربندی کنید")

        End Try

    End Sub

    ''' <summary>
    ''' Builds the workbook and chart first, fetches rows to size the series, and then fetches the
    ''' same rows again to fill the sheet.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim oXL As Microsoft.Office.Interop.Excel.Application
        Dim oWB As Microsoft.Office.Interop.Excel._Workbook
        Dim oSheet As Microsoft.Office.Interop.Excel._Worksheet
        Dim oSheets As Microsoft.Office.Interop.Excel.Sheets
        Dim oWorkbooks As Microsoft.Office.Interop.Excel.Workbooks
        Dim oChart As Microsoft.Office.Interop.Excel._Chart
        Dim r As Integer
        Dim r2 As Integer
        Dim FirstDateInDateTime As Date
        Dim LastDateInDateTime As Date
        oXL = New Microsoft.Office.Interop.Excel.Application
        If oXL Is Nothing Then
            MsgBox("ERROR: EXCEL couldn't be started!")
            Environment.ExitCode = 0
        Else
            ' The xlWBATWorksheet template gives a workbook with a single worksheet, which becomes
            ' Sheet1 in the series formulas below.
            oXL.Visible = True
            oWorkbooks = oXL.Workbooks
            oWB = oWorkbooks.Add(Microsoft.Office.Interop.Excel.XlWBATemplate.xlWBATWorksheet)
            oSheets = oWB.Worksheets
            oSheet = oSheets.Item(1)
            ' Adds a chart sheet. Item(1) is that chart sheet, and its type is set to a 3D line.
            oWB.Charts.Add()
            oChart = oWB.Charts.Item(1)
            oChart.ChartType = Microsoft.Office.Interop.Excel.XlChartType.xl3DLine

            ' Formatting the date and time separately and then parsing them back drops the
            ' fractional seconds from the picker value.
            FirstDateInDateTime = Convert.ToDateTime(Format(DateTimePicker1.Value, "yyyy/MM/dd") & Space(2) & Format(DateTimePicker1.Value, "HH:mm:ss"))
            LastDateInDateTime = Convert.ToDateTime(Format(DateTimePicker2.Value, "yyyy/MM/dd") & Space(2) & Format(DateTimePicker2.Value, "HH:mm:ss"))

            Try

                mduMain.DatabaseLayer.tblSamplings_BySensors(tblSensors_Main_Ref2, stWmocode, ComboBox1.SelectedItem.ToString, FirstDateInDateTime, LastDateInDateTime)
                ' Data starts in row 2 under the header row, so the last row is count + 1; 10
                ' samples fill rows 2 to 11 and r = 11. r counts the first sensor's rows and r2
                ' the second sensor's rows.
                r = tblSensors_Main_Ref2.Rows.Count + 1
                ' This second fetch replaces the first sensor's rows, which is why r has to be
                ' read before it.
                If chbx2.Checked = True Then
                    mduMain.DatabaseLayer.tblSamplings_BySensors(tblSensors_Main_Ref2, stWmocode, ComboBox2.SelectedItem.ToString, FirstDateInDateTime, LastDateInDateTime)
                    r2 = tblSensors_Main_Ref2.Rows.Count + 1
                End If

                ' Example: if sensor 1 has 10 rows and sensor 2 has 7, series 1 plots A2:A11 over
                ' C2:C11 and series 2 plots B2:B8 over C2:C8. Errors in this block are swallowed,
                ' so the chart may be left without series.
                If chbx1.Checked = True Then
                    oChart.SeriesCollection.NewSeries()
                    oChart.SeriesCollection(1).xValues = "=Sheet1!C2:C" & r
                    oChart.SeriesCollection(1).Values = "=Sheet1!A2:A" & r
                    oChart.SeriesCollection(1).Name = ComboBox1.SelectedItem
                    If chbx2.Checked = True Then
                        oChart.SeriesCollection.NewSeries()
                        oChart.SeriesCollection(2).XValues = "=Sheet1!C2:C" & r2
                        oChart.SeriesCollection(2).Values = "=Sheet1!B2:B" & r2
                        oChart.SeriesCollection(2).Name = ComboBox2.SelectedItem
                    End If

                Else
                    ' When only the second sensor is chosen, it becomes series 1, with column B as
                    ' its values.
                    If chbx2.Checked = True Then
                        oChart.SeriesCollection.NewSeries()
                        oChart.SeriesCollection(1).xValues = "=Sheet1!C2:C" & r2
                        oChart.SeriesCollection(1).Values = "=Sheet1!B2:B" & r2
                        oChart.SeriesCollection(1).Name = ComboBox2.SelectedItem

                    End If

                End If

            Catch ex As Exception

            End Try

            If oSheet Is Nothing Then
                MsgBox("Can not create worksheet.", MsgBoxStyle.Exclamation)
            Else
                ' Brings the chart sheet to the front. The cells written below still feed the
                ' chart through its range formulas.
                oChart.Activate()

                Try

                    ' Centers every cell on Sheet1 and sets columns A to D to width 40.
                    oSheet.Cells.HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignCenter
                    oSheet.Cells.VerticalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignCenter
                    oSheet.Range("C1").ColumnWidth = 40
                    oSheet.Range("D1").ColumnWidth = 40
                    oSheet.Range("A1").ColumnWidth = 40
                    oSheet.Range("B1").ColumnWidth = 40
                    ' Row 1 always gets both alias names and a "Date Time" heading, whichever
                    ' check boxes are ticked.
                    oSheet.Cells(1, 1) = ComboBox1.SelectedItem
                    oSheet.Cells(1, 2) = ComboBox2.SelectedItem
                    oSheet.Cells(1, 3) = "Date Time"
                    If chbx1.Checked = True Then
                        ' Fetches sensor 1 again, because the table now holds whichever sensor was
                        ' fetched last.
                        mduMain.DatabaseLayer.tblSamplings_BySensors(tblSensors_Main_Ref2, stWmocode, ComboBox1.SelectedItem.ToString, FirstDateInDateTime, LastDateInDateTime)
                        For i As Integer = 0 To tblSensors_Main_Ref2.Rows.Count - 1
                            Try
                                ' Each cell write has its own Try, so a failing row leaves its
                                ' cell blank and the loop goes on.
                                oSheet.Cells(i + 2, 1) = tblSensors_Main_Ref2.Rows(i)("Value")
                            Catch ex As Exception

                            End Try

                            Try
                                ' The timestamp is written as formatted text, one row below its
                                ' index, because row 1 is the header.
                                oSheet.Cells(i + 2, 3) = Format(tblSensors_Main_Ref2.Rows(i)("SampleDateTime"), "yyyy/MM/dd-HH:mm:ss")
                            Catch ex As Exception

                            End Try

                        Next
                        If chbx2.Checked = True Then
                            ' Column C keeps the first sensor's timestamps; the second sensor's
                            ' values are charted over them.
                            mduMain.DatabaseLayer.tblSamplings_BySensors(tblSensors_Main_Ref2, stWmocode, ComboBox2.SelectedItem.ToString, FirstDateInDateTime, LastDateInDateTime)
                            ' Only column B is written here; no timestamps are written for the
                            ' second sensor in this branch.
                            For i As Integer = 0 To tblSensors_Main_Ref2.Rows.Count - 1
                                Try
                                    oSheet.Cells(i + 2, 2) = tblSensors_Main_Ref2.Rows(i)("Value")
                                Catch ex As Exception

                                End Try

                            Next
                        End If

                    Else
                        If chbx2.Checked = True Then
                            ' With only the second sensor chosen, its timestamps are written to
                            ' column C, which its series uses for x values.
                            mduMain.DatabaseLayer.tblSamplings_BySensors(tblSensors_Main_Ref2, stWmocode, ComboBox2.SelectedItem.ToString, FirstDateInDateTime, LastDateInDateTime)
                            For i As Integer = 0 To tblSensors_Main_Ref2.Rows.Count - 1
                                Try

                                    oSheet.Cells(i + 2, 2) = tblSensors_Main_Ref2.Rows(i)("Value")
                                Catch ex As Exception

                                End Try

                                Try
                                    oSheet.Cells(i + 2, 3) = Format(tblSensors_Main_Ref2.Rows(i)("SampleDateTime"), "yyyy/MM/dd-HH:mm:ss")
                                Catch ex As Exception

                                End Try

                            Next
                        End If
                    End If

                Catch ex As Exception

                    ' A failure anywhere in filling the sheet shows message code _0135, in the
                    ' language read from the registry's language value.
                    MsgBox(GetMsgByCode_Lang("_0135", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)

                End Try

            End If

        End If

    End Sub

End Class
