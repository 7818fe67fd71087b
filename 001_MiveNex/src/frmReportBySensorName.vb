' Shows the sampled values of one chosen sensor of the current station over a date-time range,
' either in a grid or exported to a new Excel worksheet. On load, the form sets its UI language
' from a registry value and fills ComboBox1 with sensor alias names. Both report buttons read that
' selection and the two date pickers, then pass them with stWmocode to
' DatabaseLayer.tblSamplings_BySensors. The shared tblSensors_Main_Ref2 table holds the latest
' query result. Option Compare Text makes string comparisons here, such as the language check,
' case-insensitive.
Option Compare Text
Imports System.Data.SqlClient
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel
Imports System.Runtime.InteropServices
Public Class frmReportBySensorName
    Dim con As New SqlConnection
    Dim com As New SqlCommand
    Dim da As New SqlDataAdapter
    Dim ds As New DataSet
    ''' <summary>
    ''' Sensor list loaded at form start; its SensorAliasName column feeds ComboBox1.
    ''' </summary>
    Dim tblSensors_Main_Ref As DataTable
    ''' <summary>
    ''' Samples from the last report query; both buttons overwrite it and read it after the
    ''' DatabaseLayer call returns.
    ''' </summary>
    Dim tblSensors_Main_Ref2 As DataTable
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Try
            Dim FromDate2 As DateTime
            ' Formatting to "yyyy/MM/dd  HH:mm:ss" and parsing back drops any fraction of a
            ' second, so the query range is in whole seconds.
            FromDate2 = Convert.ToDateTime(Format$(DateTimePicker1.Value, "yyyy/MM/dd") & Space(2) & Format$(DateTimePicker1.Value, "HH:mm:ss"))
            Dim ToDate2 As DateTime
            ToDate2 = Convert.ToDateTime(Format$(DateTimePicker2.Value, "yyyy/MM/dd") & Space(2) & Format$(DateTimePicker2.Value, "HH:mm:ss"))

            ' Once the grid is bound from an earlier click, Rows.Clear throws; the error is
            ' ignored and the new binding below replaces the rows anyway.
            Try
                DataGridView1.Rows.Clear()
            Catch ex As Exception

            End Try
            DatabaseLayer.tblSamplings_BySensors(tblSensors_Main_Ref2, stWmocode, ComboBox1.SelectedItem.ToString, FromDate2, ToDate2)
            DataGridView1.DataSource = tblSensors_Main_Ref2
            DataGridView1.Columns(0).HeaderText = GetMsgByCode_Lang("_0150", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            DataGridView1.Columns(1).HeaderText = GetMsgByCode_Lang("_0151", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            DataGridView1.Columns(1).Width = "150"
            ' Shows the row count followed by the localized suffix, so 42 rows gives "42" followed
            ' by the text for code _0152.
            Label4.Text = tblSensors_Main_Ref2.Rows.Count & GetMsgByCode_Lang("_0152", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        Catch ex As Exception
            ' Also reached when ComboBox1 has no selected item, since SelectedItem.ToString then
            ' throws.
            MsgBox(GetMsgByCode_Lang("_0153", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)
        End Try
        ' Kept separate so the timestamp format is still applied if the steps above failed; with
        ' no columns the index throws and is ignored. Width 125 overrides the 150 set above.
        Try
            DataGridView1.Columns(1).DefaultCellStyle.Format = "yyyy'/'MM'/'dd HH:mm:ss"
            DataGridView1.Columns(1).Width = 125
        Catch ex As Exception

        End Try

    End Sub

    Private Sub frmReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Any failure here leaves the designer texts in place.
            If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                setToEnglish()

            Else
                setToFarsi()

            End If
        Catch ex As Exception

        End Try


        ' Shrinks the form to fit the primary screen's working area, never enlarging it.
        Width = Math.Min(Width, Screen.PrimaryScreen.WorkingArea.Width)
        Height = Math.Min(Height, Screen.PrimaryScreen.WorkingArea.Height)
        Try


            DatabaseLayer.GetKnownSensorsOfStation_WithoutMajazi(tblSensors_Main_Ref, stWmocode, Now.Month)
            For i = 0 To tblSensors_Main_Ref.Rows.Count - 1
                ComboBox1.Items.Add(tblSensors_Main_Ref.Rows(i)("SensorAliasName"))
            Next
            ' With an empty sensor list this throws, and the localized message _0154 is shown.
            ComboBox1.SelectedIndex = 0
        Catch ex As Exception
            MsgBox(GetMsgByCode_Lang("_0154", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)

        End Try
    End Sub

    Private Sub Button3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim ObjExcel As Excel.Application
        Try
            Dim myGuid As New System.Guid("00024500-0000-0000-C000-000000000046")
            Dim t As Type = System.Type.GetTypeFromCLSID(myGuid)
            ' If starting Excel fails, the message below is shown and ObjExcel stays Nothing, so
            ' its first use in the next block throws and the outer handler leaves the sub
            ' silently.
            ObjExcel = CreateObject("Excel.Application")
            If ObjExcel Is Nothing Then
                MsgBox("ERROR: EXCEL couldn't be started!")
                System.Environment.[Exit](0)
            End If
        Catch ex As Exception
            MsgBox(GetMsgByCode_Lang("_0137", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)
        End Try

        Try


            ' Excel stays hidden while cells are written one by one and is shown only after
            ' filling ends.
            ObjExcel.Visible = False


            Dim objBooks As Workbooks = ObjExcel.Workbooks
            Dim objBook As _Workbook = objBooks.Add(XlWBatemplate.xlWBATWorksheet)
            Dim objSheets As Sheets = objBook.Worksheets
            Dim objSheet As _Worksheet = objSheets(1)
            If objSheet Is Nothing Then
                MsgBox("Can not create worksheet.", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            Try

                objSheet.Cells.HorizontalAlignment = XlHAlign.xlHAlignCenter
                objSheet.Cells.VerticalAlignment = XlHAlign.xlHAlignCenter
                objSheet.Range("B1").ColumnWidth = 18
                objSheet.Range("C1").ColumnWidth = 18
                Dim FromDate2 As DateTime
                FromDate2 = Convert.ToDateTime(Format$(DateTimePicker1.Value, "yyyy/MM/dd") & Space(2) & Format$(DateTimePicker1.Value, "HH:mm:ss"))
                Dim ToDate2 As DateTime
                ToDate2 = Convert.ToDateTime(Format$(DateTimePicker2.Value, "yyyy/MM/dd") & Space(2) & Format$(DateTimePicker2.Value, "HH:mm:ss"))
                ' Title line made of localized fragments interleaved with province, sensor,
                ' station name and both range ends; it is then merged across A1:G1.
                objSheet.Range("A1").Value = GetMsgByCode_Lang("_0155", GetRegKey("Software\Lordabex\AWS\Config", "language")) & stProvince.ToString & GetMsgByCode_Lang("_0158", GetRegKey("Software\Lordabex\AWS\Config", "language")) & ComboBox1.SelectedItem.ToString & GetMsgByCode_Lang("_0159", GetRegKey("Software\Lordabex\AWS\Config", "language")) & stName.ToString & GetMsgByCode_Lang("_0156", GetRegKey("Software\Lordabex\AWS\Config", "language")) & FromDate2.ToString & GetMsgByCode_Lang("_0157", GetRegKey("Software\Lordabex\AWS\Config", "language")) & ToDate2.ToString

                objSheet.Range("A1", "G1").MergeCells = True

                ' Headings sit in row 2, columns B and C; data starts at row 3.
                objSheet.Cells(2, 2) = "Sensor Value"
                objSheet.Cells(2, 3) = "Date Time"


                Call DatabaseLayer.tblSamplings_BySensors(tblSensors_Main_Ref2, stWmocode, ComboBox1.SelectedItem.ToString, FromDate2, ToDate2)
                ProgressBar1.Visible = True
                ProgressBar1.Minimum = 0
                Try
                    ' For an empty result Maximum would be -1, which the progress bar rejects; the
                    ' exception is swallowed and the loop below runs zero times.
                    ProgressBar1.Maximum = tblSensors_Main_Ref2.Rows.Count - 1
                Catch ex As Exception

                End Try
                ' Table row i goes to sheet row i + 3, so 5 rows fill B3:C7 while the bar steps
                ' from 0 to 4.
                For i = 0 To tblSensors_Main_Ref2.Rows.Count - 1

                    objSheet.Cells(i + 3, 2) = tblSensors_Main_Ref2.Rows(i)("Value")
                    objSheet.Cells(i + 3, 3) = tblSensors_Main_Ref2.Rows(i)("SampleDateTime")

                    ProgressBar1.Value = i

                Next i
                ProgressBar1.Visible = False
                ProgressBar1.Value = 0

                ObjExcel.Visible = True

                objSheet.Activate()
                GC.Collect()

            Catch ex As Exception
                MsgBox(GetMsgByCode_Lang("_0135", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)

            End Try
        Catch ex As Exception
            Exit Sub
        End Try
       
    End Sub
    ''' <summary>
    ''' Copies English resource strings onto the caption, labels and buttons; a failing lookup stops
    ''' the rest but keeps earlier assignments.
    ''' </summary>
    Private Sub setToEnglish()
        Try
            Me.Text = My.Resources.RsrcfrmReportBySensorNameEng.text
            Label26.Text = My.Resources.RsrcfrmReportBySensorNameEng.Label26
            Label27.Text = My.Resources.RsrcfrmReportBySensorNameEng.Label27
            Label1.Text = My.Resources.RsrcfrmReportBySensorNameEng.Label1
            Button6.Text = My.Resources.RsrcfrmReportBySensorNameEng.Button6
            Button4.Text = My.Resources.RsrcfrmReportBySensorNameEng.Button4
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Farsi counterpart of setToEnglish, setting the same controls from the Farsi resource set.
    ''' </summary>
    Private Sub setToFarsi()
        Try
            Me.Text = My.Resources.RsrcfrmReportBySensorNameFarsi.text
            Label26.Text = My.Resources.RsrcfrmReportBySensorNameFarsi.Label26
            Label27.Text = My.Resources.RsrcfrmReportBySensorNameFarsi.Label27
            Label1.Text = My.Resources.RsrcfrmReportBySensorNameFarsi.Label1
            Button6.Text = My.Resources.RsrcfrmReportBySensorNameFarsi.Button6
            Button4.Text = My.Resources.RsrcfrmReportBySensorNameFarsi.Button4
        Catch ex As Exception

        End Try
    End Sub
End Class
