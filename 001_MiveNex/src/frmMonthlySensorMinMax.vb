' Edits and stores per-month minimum and maximum limits for each known sensor of the station
' identified by the shared stWmocode. Load builds a month grid and fills the alias combo, and each
' alias change re-queries one row per month through DatabaseLayer. Save replaces one alias's
' months with the grid values, and Default All replaces every known alias with hard-coded ranges
' from SetDefaultRange4All. Either action sets flag, which makes FormClosing dump the whole table
' to a fixed-width text file under the registry logging path. Option Compare Text makes the =
' string comparisons here case-insensitive.
Option Compare Text

Imports System.IO

Public Class frmMonthlySensorMinMax
    ''' <summary>
    ''' Reused by the per-month query; after each call, row 0 holds the min and max for one month of
    ''' the selected alias.
    ''' </summary>
    Dim tblMonthlySensorMinMax As New DataTable
    ''' <summary>
    ''' Known sensors of the station; its SensorAliasName column feeds the combo on load and drives
    ''' the loop in Default All.
    ''' </summary>
    Dim tblMonthlySensorMinMax2 As New DataTable
    ''' <summary>
    ''' Filled with every stored min/max row only when the form closes, to write the config file.
    ''' </summary>
    Dim tblMonthlySensorMinMaxconfig As New DataTable
    ''' <summary>
    ''' Set by Save and Default All, so the config file is rewritten on close only after one of them
    ''' has run.
    ''' </summary>
    Dim flag As Boolean = False

    ''' <summary>
    ''' Writes nothing unless flag is set, and every failure is swallowed so closing the form never
    ''' stops on an error here.
    ''' </summary>
    Private Sub frmMonthlySensorMinMax_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If flag Then
            Try
                ' The file name joins the LoggingPath registry value directly to the name, so the
                ' path is only usable if that value already ends in a separator. FileMode.Create
                ' truncates any earlier dump.
                Dim f1 As New FileStream(GetRegKey("Software\Lordabex\AWS\Config", "LoggingPath") & "ConfigSensorMinMax_" & stWmocode & ".txt", FileMode.Create, FileAccess.Write, FileShare.ReadWrite)
                Dim s1 As New StreamWriter(f1)
                Try
                    ' Each header is padded to 35 characters; "WMOCode" has 7, so Space gets 28. A
                    ' value of 35 characters or more gives Space a zero or negative count, and a
                    ' negative count raises an exception that ends the write.
                    s1.WriteLine("WMOCode" & Space(35 - ("WMOCode".Length)) & _
                                 "MonthlySensorMinMaxID" & Space(35 - ("MonthlySensorMinMaxID".Length)) & _
                                 "MonthlySensorMin" & Space(35 - ("MonthlySensorMin".Length)) & _
                                 "MonthlySensorMax" & Space(35 - ("MonthlySensorMax".Length)) & _
                                 "MonthNum" & Space(35 - ("MonthNum".Length)) & _
                                 "FK_tblJoinSensorType_LoggerModule" & Space(35 - ("FK_tblJoinSensorType_LoggerModule".Length)) & _
                                 "SensorAliasName" & Space(35 - ("SensorAliasName".Length)))


                    Try
                        ' Re-reads all stored rows at close time, so the file reflects the
                        ' database rather than the grid.
                        DatabaseLayer.usp_tblMonthlySensorMinMax_select_All(tblMonthlySensorMinMaxconfig)
                        For i = 0 To tblMonthlySensorMinMaxconfig.Rows.Count - 1
                            ' The code column uses a fixed 30 spaces instead of a computed pad, so
                            ' it lines up with the 35-wide header only when stWmocode is five
                            ' characters (5 + 30 = 35). The other columns use the same 35 - length
                            ' padding as the header.
                            s1.WriteLine(stWmocode & Space(30) & _
                                         tblMonthlySensorMinMaxconfig.Rows(i)("MonthlySensorMinMaxID") & Space(35 - ((tblMonthlySensorMinMaxconfig.Rows(i)("MonthlySensorMinMaxID")).ToString.Length)) & _
                                         tblMonthlySensorMinMaxconfig.Rows(i)("MonthlySensorMin").ToString & Space(35 - ((tblMonthlySensorMinMaxconfig.Rows(i)("MonthlySensorMin").ToString).Length)) & _
                                         tblMonthlySensorMinMaxconfig.Rows(i)("MonthlySensorMax").ToString & Space(35 - ((tblMonthlySensorMinMaxconfig.Rows(i)("MonthlySensorMax").ToString).Length)) & _
                                         tblMonthlySensorMinMaxconfig.Rows(i)("MonthNum").ToString & Space(35 - ((tblMonthlySensorMinMaxconfig.Rows(i)("MonthNum").ToString).Length)) & _
                                         tblMonthlySensorMinMaxconfig.Rows(i)("FK_tblJoinSensorType_LoggerModule").ToString & Space(35 - ((tblMonthlySensorMinMaxconfig.Rows(i)("FK_tblJoinSensorType_LoggerModule").ToString).Length)) & _
                                         tblMonthlySensorMinMaxconfig.Rows(i)("SensorAliasName").ToString & Space(35 - ((tblMonthlySensorMinMaxconfig.Rows(i)("SensorAliasName").ToString).Length)))
                        Next i

                        ' Flush before Close pushes the buffered text into the FileStream; the
                        ' Finally block closes both again, which also covers a failure inside the
                        ' row loop.
                        s1.Flush()
                        s1.Close()
                        f1.Dispose()
                    Catch ex As Exception
                    End Try
                Catch ex As Exception
                Finally
                    s1.Close()
                    f1.Dispose()
                End Try
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Label language, combo items and grid contents are each set in separate Try blocks, so one
    ''' failing step does not stop the others.
    ''' </summary>
    Private Sub frmMonthlySensorMinMax_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' With Option Compare Text, any casing of "English" selects English; every other
            ' value, including an empty one, selects Farsi.
            If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                Call setToEnglish()
            Else
                Call setToFarsi()
            End If
        Catch ex As Exception
        End Try

        Try
            ' Runs before any alias has been added, so it raises an exception that is swallowed
            ' unless the combo already holds items.
            cmbAliasName.SelectedIndex = 0
        Catch ex As Exception
        End Try


        Try
            DataGridView1.Rows.Clear()
        Catch ex As Exception
        End Try

        Try
            ' Row index i stands for month i + 1; the later queries and Save depend on this
            ' January-first order.
            DataGridView1.Rows.Add(12)
            DataGridView1.Rows(0).Cells("Month").Value = "January"
            DataGridView1.Rows(1).Cells("Month").Value = "February"
            DataGridView1.Rows(2).Cells("Month").Value = "March"
            DataGridView1.Rows(3).Cells("Month").Value = "April"
            DataGridView1.Rows(4).Cells("Month").Value = "May"
            DataGridView1.Rows(5).Cells("Month").Value = "June"
            DataGridView1.Rows(6).Cells("Month").Value = "July"
            DataGridView1.Rows(7).Cells("Month").Value = "August"
            DataGridView1.Rows(8).Cells("Month").Value = "September"
            DataGridView1.Rows(9).Cells("Month").Value = "October"
            DataGridView1.Rows(10).Cells("Month").Value = "November"
            DataGridView1.Rows(11).Cells("Month").Value = "December"

            ' Loads only the sensors the station knows, minus those the call's name marks as NA;
            ' only their aliases become choices.
            DatabaseLayer.GetKnownSensors_Of_Staion_WithOutNA(tblMonthlySensorMinMax2, stWmocode)

            For i As Integer = 0 To tblMonthlySensorMinMax2.Rows.Count - 1
                cmbAliasName.Items.Add(tblMonthlySensorMinMax2.Rows(i)("SensorAliasName").ToString)
            Next i
            ' Moving the selection from none to the first alias raises SelectedIndexChanged, so
            ' the handler below fills the grid as well; the loop after it then repeats the same
            ' queries.
            cmbAliasName.SelectedIndex = 0

            For i As Integer = 0 To DataGridView1.Rows.Count - 1
                Try
                    ' The month number passed is i + 1, so row 0 asks for month 1 (January).
                    DatabaseLayer.usp_tblMonthlySensorMinMax_select(tblMonthlySensorMinMax, i + 1, cmbAliasName.SelectedItem)
                    DataGridView1.Rows(i).Cells("minval").Value = tblMonthlySensorMinMax.Rows(0)("MonthlySensorMin").ToString
                    DataGridView1.Rows(i).Cells("maxval").Value = tblMonthlySensorMinMax.Rows(0)("MonthlySensorMax").ToString
                Catch ex As Exception
                    ' When a month has no stored row, Rows(0) throws and the cells are blanked.
                    ' For any other error the cells keep what they held, which is blank on first
                    ' load.
                    If tblMonthlySensorMinMax.Rows.Count = 0 Then
                        DataGridView1.Rows(i).Cells("minval").Value = ""
                        DataGridView1.Rows(i).Cells("maxval").Value = ""
                    End If
                End Try
            Next i

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Writes the hard-coded range for AliasName into grid row i as strings and returns no value.
    ''' Example: "Air Temperature" lowercases to "air temperature" and gives -50 to 50. Any name
    ''' with no matching branch falls to -10000 to 10000. The table here must stay identical to
    ''' SetDefaultRange4All.
    ''' </summary>
    Function SetDefaultRange(ByVal i As Integer, ByVal AliasName As String)
        Dim s As String
        ' Lowercasing is redundant under Option Compare Text but harmless; the comparisons would
        ' match any casing anyway.
        s = LCase(AliasName)

        If s = "air temperature" Then
            DataGridView1.Rows(i).Cells("minval").Value = "-50"
            DataGridView1.Rows(i).Cells("maxval").Value = "50"
        ElseIf s = "rel. humidity" Then
            DataGridView1.Rows(i).Cells("minval").Value = "1"
            DataGridView1.Rows(i).Cells("maxval").Value = "100"
        ElseIf s = "dewpoint" Then
            DataGridView1.Rows(i).Cells("minval").Value = "-50"
            DataGridView1.Rows(i).Cells("maxval").Value = "50"
        ElseIf s = "qff" Then
            DataGridView1.Rows(i).Cells("minval").Value = "900"
            DataGridView1.Rows(i).Cells("maxval").Value = "1100"
        ElseIf s = "air pressure" Then
            DataGridView1.Rows(i).Cells("minval").Value = "680"
            DataGridView1.Rows(i).Cells("maxval").Value = "1100"
        ElseIf s = "radiation" Or s = "reflectedRad" Or s = "shortwave" Or s = "netshortwave" Or s = "downward" Or s = "upward" Or s = "diffused" Or s = "direct" Or s = "positiveNet" Or s = "negativeNet" Then
            DataGridView1.Rows(i).Cells("minval").Value = "0"
            DataGridView1.Rows(i).Cells("maxval").Value = "4000"
        ElseIf s = "total radiation" Then
            DataGridView1.Rows(i).Cells("minval").Value = "0"
            DataGridView1.Rows(i).Cells("maxval").Value = "100000"
        ElseIf s = "rain" Or s = "rain sum" Then
            DataGridView1.Rows(i).Cells("minval").Value = "0"
            DataGridView1.Rows(i).Cells("maxval").Value = "100"
        ElseIf s = "water level" Then
            DataGridView1.Rows(i).Cells("minval").Value = "0"
            DataGridView1.Rows(i).Cells("maxval").Value = "500"
        ElseIf s = "soil temperature 0cm" Or s = "soil temperature 5cm" Or s = "soil temperature 10cm" Or s = "soil temperature 20cm" Or s = "soil temperature 30cm" Or s = "soil temperature 50cm" Or s = "soil temperature 100cm" Then
            DataGridView1.Rows(i).Cells("minval").Value = "-50"
            DataGridView1.Rows(i).Cells("maxval").Value = "50"
        ElseIf s = "soil humidity 5cm" Or s = "soil humidity 10cm" Or s = "soil humidity 20cm" Or s = "soil humidity 30cm" Or s = "soil humidity 50cm" Or s = "soil humidity 70cm" Or s = "soil humidity 100cm" Then
            DataGridView1.Rows(i).Cells("minval").Value = "1"
            DataGridView1.Rows(i).Cells("maxval").Value = "100"
        ElseIf s = "wind speed" Then
            DataGridView1.Rows(i).Cells("minval").Value = "0"
            DataGridView1.Rows(i).Cells("maxval").Value = "60"
        ElseIf s = "wind direction" Then
            DataGridView1.Rows(i).Cells("minval").Value = "0"
            DataGridView1.Rows(i).Cells("maxval").Value = "360"
        ElseIf s = "surface temperature" Then
            DataGridView1.Rows(i).Cells("minval").Value = "-50"
            DataGridView1.Rows(i).Cells("maxval").Value = "50"
        ElseIf s = "sun shine" Then
            DataGridView1.Rows(i).Cells("minval").Value = "0"
            DataGridView1.Rows(i).Cells("maxval").Value = "1000"
        ElseIf s = "evaporation" Then
            DataGridView1.Rows(i).Cells("minval").Value = "0"
            DataGridView1.Rows(i).Cells("maxval").Value = "50"
        ElseIf s = "NA" Then
            DataGridView1.Rows(i).Cells("minval").Value = "-10000"
            DataGridView1.Rows(i).Cells("maxval").Value = "10000"
        ElseIf s = "hail" Or s = "thunder storme" Or s = "snow depth" Then
            DataGridView1.Rows(i).Cells("minval").Value = "-10000"
            DataGridView1.Rows(i).Cells("maxval").Value = "10000"
        ElseIf s = "windrun" Then
            DataGridView1.Rows(i).Cells("minval").Value = "0"
            DataGridView1.Rows(i).Cells("maxval").Value = "50"
        ElseIf s = "watertemp" Then
            DataGridView1.Rows(i).Cells("minval").Value = "-50"
            DataGridView1.Rows(i).Cells("maxval").Value = "50"
        ElseIf s = "rainindensity" Then
            DataGridView1.Rows(i).Cells("minval").Value = "0"
            DataGridView1.Rows(i).Cells("maxval").Value = "60"
        ElseIf s = "snowheight" Then
            DataGridView1.Rows(i).Cells("minval").Value = "0"
            DataGridView1.Rows(i).Cells("maxval").Value = "300"
        ElseIf s = "visibility" Then
            DataGridView1.Rows(i).Cells("minval").Value = "0"
            DataGridView1.Rows(i).Cells("maxval").Value = "50000"
        ElseIf s = "presentweather" Then
            DataGridView1.Rows(i).Cells("minval").Value = "0"
            DataGridView1.Rows(i).Cells("maxval").Value = "100"
        Else
            DataGridView1.Rows(i).Cells("minval").Value = "-10000"
            DataGridView1.Rows(i).Cells("maxval").Value = "10000"
        End If
    End Function

    ''' <summary>
    ''' Returns a one-row DataTable with string columns minval and maxval, filled from the same
    ''' name-to-range table as SetDefaultRange. It does not touch the grid, so Default All can
    ''' compute ranges for aliases that are not on screen. An unknown alias gives -10000 and 10000.
    ''' </summary>
    Public Function SetDefaultRange4All(ByVal i As Integer, ByVal AliasName As String) As DataTable
        Dim s As String
        Dim dt As New DataTable
        dt.Columns.Add("minval")
        dt.Columns.Add("maxval")

        ' Adds the single row that every branch below writes through Rows(0).
        dt.Rows.Add()

        s = LCase(AliasName)

        If s = "air temperature" Then
            dt.Rows(0)("minval") = "-50"
            dt.Rows(0)("maxval") = "50"
        ElseIf s = "rel. humidity" Then
            dt.Rows(0)("minval") = "1"
            dt.Rows(0)("maxval") = "100"
        ElseIf s = "dewpoint" Then
            dt.Rows(0)("minval") = "-50"
            dt.Rows(0)("maxval") = "50"
        ElseIf s = "qff" Then
            dt.Rows(0)("minval") = "900"
            dt.Rows(0)("maxval") = "1100"
        ElseIf s = "air pressure" Then
            dt.Rows(0)("minval") = "680"
            dt.Rows(0)("maxval") = "1100"
        ElseIf s = "radiation" Or s = "reflectedRad" Or s = "shortwave" Or s = "netshortwave" Or s = "downward" Or s = "upward" Or s = "diffused" Or s = "direct" Or s = "positiveNet" Or s = "negativeNet" Then
            dt.Rows(0)("minval") = "0"
            dt.Rows(0)("maxval") = "4000"
        ElseIf s = "total radiation" Then
            dt.Rows(0)("minval") = "0"
            dt.Rows(0)("maxval") = "100000"
        ElseIf s = "rain" Or s = "rain sum" Then
            dt.Rows(0)("minval") = "0"
            dt.Rows(0)("maxval") = "100"
        ElseIf s = "water level" Then
            dt.Rows(0)("minval") = "0"
            dt.Rows(0)("maxval") = "500"
        ElseIf s = "soil temperature 0cm" Or s = "soil temperature 5cm" Or s = "soil temperature 10cm" Or s = "soil temperature 20cm" Or s = "soil temperature 30cm" Or s = "soil temperature 50cm" Or s = "soil temperature 100cm" Then
            dt.Rows(0)("minval") = "-50"
            dt.Rows(0)("maxval") = "50"
        ElseIf s = "soil humidity 5cm" Or s = "soil humidity 10cm" Or s = "soil humidity 20cm" Or s = "soil humidity 30cm" Or s = "soil humidity 50cm" Or s = "soil humidity 70cm" Or s = "soil humidity 100cm" Then
            dt.Rows(0)("minval") = "1"
            dt.Rows(0)("maxval") = "100"
        ElseIf s = "wind speed" Then
            dt.Rows(0)("minval") = "0"
            dt.Rows(0)("maxval") = "60"
        ElseIf s = "wind direction" Then
            dt.Rows(0)("minval") = "0"
            dt.Rows(0)("maxval") = "360"
        ElseIf s = "surface temperature" Then
            dt.Rows(0)("minval") = "-50"
            dt.Rows(0)("maxval") = "50"
        ElseIf s = "sun shine" Then
            dt.Rows(0)("minval") = "0"
            dt.Rows(0)("maxval") = "1000"
        ElseIf s = "evaporation" Then
            dt.Rows(0)("minval") = "0"
            dt.Rows(0)("maxval") = "50"
        ElseIf s = "NA" Then
            dt.Rows(0)("minval") = "-10000"
            dt.Rows(0)("maxval") = "10000"
        ElseIf s = "hail" Or s = "thunder storme" Or s = "snow depth" Then
            dt.Rows(0)("minval") = "-10000"
            dt.Rows(0)("maxval") = "10000"
        ElseIf s = "windrun" Then
            dt.Rows(0)("minval") = "0"
            dt.Rows(0)("maxval") = "50"
        ElseIf s = "watertemp" Then
            dt.Rows(0)("minval") = "-50"
            dt.Rows(0)("maxval") = "50"
        ElseIf s = "rainindensity" Then
            dt.Rows(0)("minval") = "0"
            dt.Rows(0)("maxval") = "60"
        ElseIf s = "snowheight" Then
            dt.Rows(0)("minval") = "0"
            dt.Rows(0)("maxval") = "300"
        ElseIf s = "visibility" Then
            dt.Rows(0)("minval") = "0"
            dt.Rows(0)("maxval") = "50000"
        ElseIf s = "presentweather" Then
            dt.Rows(0)("minval") = "0"
            dt.Rows(0)("maxval") = "100"
        Else
            dt.Rows(0)("minval") = "-10000"
            dt.Rows(0)("maxval") = "10000"
        End If

        Return dt
    End Function

    ''' <summary>
    ''' Fills every grid row with the defaults for the selected alias. Nothing reaches the database
    ''' until Save is pressed. It has no Handles clause.
    ''' </summary>
    Private Sub btnDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            For i As Integer = 0 To DataGridView1.Rows.Count - 1
                SetDefaultRange(i, cmbAliasName.SelectedItem)
            Next i
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Save first checks the grid for blanks, then replaces every stored month of the selected
    ''' alias.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' Set before validation, so the config file is rewritten on close even when this save
        ' stops at the blank-cell check.
        flag = True
        For i As Integer = 0 To DataGridView1.Rows.Count - 1
            ' An unset cell is Nothing, and VB compares Nothing equal to "", so empty and
            ' never-filled cells are both caught. One blank month cancels the whole save.
            If DataGridView1.Rows(i).Cells("minval").Value = "" Or DataGridView1.Rows(i).Cells("maxval").Value = "" Then
                MsgBox(GetMsgByCode_Lang("_0079", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)
                Exit Sub
            End If
        Next i

        Try
            ' Delete-then-insert replaces the alias's months. A failed delete is only logged, and
            ' the inserts still run, so old and new rows could then exist together.
            DatabaseLayer.usp_tblMonthlySensorMinMax_Delete(cmbAliasName.SelectedItem)
        Catch ex As Exception
            mduMain.WriteLog("usp_tblMonthlySensorMinMax_Delete ****" & ex.Message)
        End Try

        Try
            For i As Integer = 0 To DataGridView1.Rows.Count - 1
                ' Months are sent as two-digit text, "01" to "12". If one insert throws, the loop
                ' stops: for example, a failure at May leaves 01 to 04 inserted after the delete,
                ' with no success message.
                DatabaseLayer.usp_tblMonthlySensorMinMax_Insert(cmbAliasName.SelectedItem, Format(i + 1, "00"), DataGridView1.Rows(i).Cells("minval").Value, DataGridView1.Rows(i).Cells("maxval").Value, stWmocode)
            Next i
            MsgBox(GetMsgByCode_Lang("_0078", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)
        Catch ex As Exception
            WriteLog(GetMsgByCode_Lang("_0077", GetRegKey("Software\Lordabex\AWS\Config", "language")) & ex.Message)
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs when the alias selection changes and reloads the grid with that alias's stored min/max
    ''' per month, using the same blank-on-missing rule as Load.
    ''' </summary>
    Private Sub cmbMonth_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAliasName.SelectedIndexChanged
        For i As Integer = 0 To DataGridView1.Rows.Count - 1
            Try
                DatabaseLayer.usp_tblMonthlySensorMinMax_select(tblMonthlySensorMinMax, i + 1, cmbAliasName.SelectedItem)
                DataGridView1.Rows(i).Cells("minval").Value = tblMonthlySensorMinMax.Rows(0)("MonthlySensorMin").ToString
                DataGridView1.Rows(i).Cells("maxval").Value = tblMonthlySensorMinMax.Rows(0)("MonthlySensorMax").ToString
            Catch ex As Exception
                ' Blanks a month only when the query returned no rows. Any other failure leaves
                ' the previous alias's values visible in that row.
                If tblMonthlySensorMinMax.Rows.Count = 0 Then
                    DataGridView1.Rows(i).Cells("minval").Value = ""
                    DataGridView1.Rows(i).Cells("maxval").Value = ""
                End If
            End Try
        Next i
    End Sub

    ''' <summary>
    ''' Resets every known sensor of the station to its default range for all twelve months, then
    ''' refreshes the grid for the alias currently selected.
    ''' </summary>
    Private Sub btnDefaultAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDefaultAll.Click
        flag = True
        ' Re-queries the sensor list rather than using the combo items, so it covers the station's
        ' known sensors as the database reports them now.
        DatabaseLayer.GetKnownSensors_Of_Staion_WithOutNA(tblMonthlySensorMinMax2, stWmocode)
        Dim dt As New DataTable

        For j As Integer = 0 To tblMonthlySensorMinMax2.Rows.Count - 1
            ' The ranges depend only on the alias name; the same values are inserted for all
            ' twelve months.
            dt = SetDefaultRange4All(j, tblMonthlySensorMinMax2.Rows(j)("SensorAliasName").ToString)
            Try
                ' A failed delete is logged and the inserts for that alias still proceed.
                DatabaseLayer.usp_tblMonthlySensorMinMax_Delete(tblMonthlySensorMinMax2.Rows(j)("SensorAliasName").ToString)
            Catch ex As Exception
                mduMain.WriteLog("usp_tblMonthlySensorMinMax_Delete ****" & ex.Message)
            End Try

            ' Runs for months 1 to 12 regardless of the grid's row count.
            For m As Integer = 0 To 11
                Try
                    DatabaseLayer.usp_tblMonthlySensorMinMax_Insert(tblMonthlySensorMinMax2.Rows(j)("SensorAliasName").ToString, Format(m + 1, "00"), dt.Rows(0)("minval"), dt.Rows(0)("maxval"), stWmocode)
                Catch ex As Exception
                    WriteLog(GetMsgByCode_Lang("_0077", GetRegKey("Software\Lordabex\AWS\Config", "language")) & ex.Message)
                    ' The first failing insert ends the whole operation. Aliases already handled
                    ' keep their new defaults, the current alias may be only partly written, and
                    ' no success message is shown.
                    Exit Sub
                End Try
            Next m
        Next j

        MsgBox(GetMsgByCode_Lang("_0076", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)
        ' Calls the selection handler directly so the grid shows the new defaults without the user
        ' changing the alias.
        cmbMonth_SelectedIndexChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Applies the English resource strings to the title, label and three buttons. A failure leaves
    ''' the designer text in place.
    ''' </summary>
    Private Sub setToEnglish()
        Try
            Me.Text = My.Resources.RsrcfrmMonthlySensorMinMaxEng.text
            Me.Label1.Text = My.Resources.RsrcfrmMonthlySensorMinMaxEng.Label1
            Me.btnDefaultAll.Text = My.Resources.RsrcfrmMonthlySensorMinMaxEng.btnDefaultAll
            Me.btnCancel.Text = My.Resources.RsrcfrmMonthlySensorMinMaxEng.btnCancel
            Me.btnSave.Text = My.Resources.RsrcfrmMonthlySensorMinMaxEng.btnSave
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Applies the Farsi resource strings to the same five captions as setToEnglish, and likewise
    ''' leaves the designer text if it fails.
    ''' </summary>
    Private Sub setToFarsi()
        Try
            Me.Text = My.Resources.RsrcfrmMonthlySensorMinMaxFarsi.text
            Me.Label1.Text = My.Resources.RsrcfrmMonthlySensorMinMaxFarsi.Label1
            Me.btnDefaultAll.Text = My.Resources.RsrcfrmMonthlySensorMinMaxFarsi.btnDefaultAll
            Me.btnCancel.Text = My.Resources.RsrcfrmMonthlySensorMinMaxFarsi.btnCancel
            Me.btnSave.Text = My.Resources.RsrcfrmMonthlySensorMinMaxFarsi.btnSave
        Catch ex As Exception
        End Try
    End Sub

End Class
