' Lets the user tick rows of the sensor grid DGRD and add them to the station held in stWmocode.
' The select-all handler only ticks the SSelect cell of every row. The add handler copies the
' ticked rows into a new DataTable and saves it through DatabaseLayer. It then rebuilds DGRD from
' tblSensor, reloaded for the same station, and writes that station's sensor configuration from
' dgdSensors to a fixed-width text file. The class-level fields stWmocode, tblSensor, dgdSensors
' and row_counter are shared with the rest of the class, and stWmocode is read at every stage.
Option Compare Text
Imports System.IO
Partial Public Class frmChannelsSettingSonati
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only the checkbox cells change; btnAdd_Click reads the selection back through the same
    ''' SSelect column.
    ''' </summary>
    Private Sub btnSelectall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectall.Click
        Dim r As Integer
        For r = 0 To DGRD.Rows.Count - 1
            DGRD.Rows(r).Cells("SSelect").Value = True
        Next
    End Sub

    ''' <summary>
    ''' Saves the checked rows, reloads the grid, then writes the log; a failed save is shown, and
    ''' each stage catches its own errors, so later stages still run after a failure.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        ' Every column is added without a type, so each value stored below is kept in its string
        ' form.
        Dim Schan As New DataTable

        Try
            Schan.Rows.Clear()
        Catch ex As Exception

        End Try

        Try
            Schan.Columns.Add("ChannelName")
            Schan.Columns.Add("SensorAliasName")
            Schan.Columns.Add("SensorValue")
            Schan.Columns.Add("IsSendingAlarm")

            Schan.Columns.Add("LastValueUpdatedDateTime")
            Schan.Columns.Add("SensorTypeName")
            Schan.Columns.Add("FK_LoggerModuleID")
        Catch ex As Exception

        End Try
        ' row_counter is a class-level field used here as the index of the next Schan row; it
        ' counts checked rows only, so it never passes i + 1.
        row_counter = 0
        Dim i As Integer
        Try
            For i = 0 To DGRD.Rows.Count - 1
                If DGRD.Rows(i).Cells("SSelect").Value = True Then
                    Schan.Rows.Add()
                    ' Appends the digit 0 to the station code and takes its numeric value, e.g. a
                    ' code of 12345 gives Val("123450") = 123450.
                    Schan.Rows(row_counter).Item("FK_LoggerModuleID") = Val(stWmocode.ToString + 0.ToString())
                    Schan.Rows(row_counter).Item("SensorTypeName") = DGRD.Rows(i).Cells("SenType").Value
                    ' In this format string "/" and ":" are replaced by the current culture's date
                    ' and time separators, so the stored text follows regional settings.
                    Schan.Rows(row_counter).Item("LastValueUpdatedDateTime") = Format(Now, "yyyy/MM/dd HH:mm:ss")
                    Schan.Rows(row_counter).Item("SensorValue") = DGRD.Rows(i).Cells("SenValue").Value
                    ' Column index 5 is the alias combo box; the reload below fills the same cell.
                    Schan.Rows(row_counter).Item("SensorAliasName") = DGRD.Rows(i).Cells(5).Value
                    Schan.Rows(row_counter).Item("ChannelName") = DGRD.Rows(i).Cells("SenName").Value
                    Schan.Rows(row_counter).Item("IsSendingAlarm") = 0
                    row_counter += 1
                    ' row_counter can only pass the last grid index when every row was checked,
                    ' which happens on the last row, so the reset just leaves it 0 for the next
                    ' click.
                    If row_counter > DGRD.Rows.Count - 1 Then
                        row_counter = 0
                        Exit For
                    End If
                End If
            Next
            ' A non-zero return counts as a failure; raising DataException sends it to the same
            ' message box as any other save error.
            If DatabaseLayer.Save_Sensors_Of_Station(Schan) <> 0 Then Throw New DataException("Save_Sensors_Of_Station")
        Catch ex As Exception
            MsgBox("tblSensors" & ex.Message)
        End Try
        Try
            ' The grid is emptied first, so if GetSensors_Of_Staion fails, the loop below refills
            ' it from whatever tblSensor already holds.
            DGRD.Rows.Clear()

            DatabaseLayer.GetSensors_Of_Staion(tblSensor, stWmocode)

        Catch ex As Exception

        End Try
        Try
            Dim R As Integer
            For R = 0 To tblSensor.Rows.Count - 1

                DGRD.Rows.Add()
                ' Grid row R matches tblSensor row R because the grid was cleared and rows are
                ' appended in order.
                DGRD.Rows(R).Cells("SenID").Value = tblSensor.Rows(R).Item("JoinSensorType_LoggerModuleID")
                DGRD.Rows(R).Cells("SenOwner").Value = tblSensor.Rows(R).Item("LoggerModuleName")

                Dim cmb As DataGridViewComboBoxCell
                cmb = DGRD.Rows(R).Cells(5)


                ' A combo cell can only display a value present in its Items, so the alias is
                ' added as the single choice before it is selected.
                cmb.Items.Add(tblSensor.Rows(R).Item("SensorAliasName"))
                cmb.Value = tblSensor.Rows(R).Item("SensorAliasName")

                DGRD.Rows(R).Cells("SenName").Value = tblSensor.Rows(R).Item("ChannelName")
                DGRD.Rows(R).Cells("SenType").Value = tblSensor.Rows(R).Item("SensorTypeName")
                DGRD.Rows(R).Cells("SenValue").Value = tblSensor.Rows(R).Item("SensorValue")
                DGRD.Rows(R).Cells("SenUnit").Value = tblSensor.Rows(R).Item("MeasurementUnit")
                DGRD.Rows(R).Cells("formula").Value = "-"
            Next

        Catch ex As Exception

        End Try
        Try
            DatabaseLayer.usp_GetSensorsOfStation_config(dgdSensors, stWmocode)

            ' FileMode.Create replaces any earlier file for the same station. The registry
            ' LoggingPath value is joined directly to the file name, so it must end with its own
            ' separator.
            Dim fs As FileStream = New FileStream(GetRegKey("Software\Lordabex\AWS\Config", "LoggingPath") & "ConfigSensors_" & stWmocode & ".txt", FileMode.Create, FileAccess.Write, FileShare.ReadWrite)
            Dim s As StreamWriter = New StreamWriter(fs)
            Try

                ' Header row: each name is padded to 30 characters, e.g. WMOCode (7 letters) gets
                ' 23 spaces. The min and max headings stand over the MonthlySensorMin and
                ' MonthlySensorMax values written below.
                s.WriteLine("WMOCode" & Space(30 - ("WMOCode").Length) & "FK_LoggerModuleID" & Space(30 - ("FK_LoggerModuleID").Length) & "ChannelName" & Space(30 - ("ChannelName").Length) & "LastValueUpdatedDateTime" & Space(30 - ("LastValueUpdatedDateTime").Length) & "SensorAliasName" & Space(30 - ("SensorAliasName").Length) & "SensorLocalMinValue" & Space(30 - ("SensorLocalMinValue").Length) & "SensorLocalMaxValue" & Space(30 - ("SensorLocalMaxValue").Length) & "MeasurementUnit" & Space(30 - ("MeasurementUnit").Length) & "FK_SensorTypeID" & Space(30 - ("FK_SensorTypeID").Length) & "ValueQuality" & Space(30 - ("ValueQuality").Length) & "IsSendingAlarm" & Space(30 - ("IsSendingAlarm").Length) & "JoinSensorType_LoggerModuleID" & Space(30 - ("JoinSensorType_LoggerModuleID").Length) & "SensorValue" & Space(30 - ("SensorValue").Length))

                Try
                    Dim n As Integer
                    For n = 0 To dgdSensors.Rows.Count - 1
                        ' Each field is padded to 30 characters; LSet cuts a longer channel or
                        ' alias name to 30. Any other value longer than 30 makes Space throw, and
                        ' the catch then skips the remaining rows.
                        s.WriteLine(stWmocode & Space(30 - (stWmocode.ToString).Length) & dgdSensors.Rows(n).Item("FK_LoggerModuleID") & Space(30 - (dgdSensors.Rows(n).Item("FK_LoggerModuleID").ToString).Length) & LSet(dgdSensors.Rows(n).Item("ChannelName").ToString, 30) & dgdSensors.Rows(n).Item("LastValueUpdatedDateTime").ToString & Space(30 - (dgdSensors.Rows(n).Item("LastValueUpdatedDateTime").ToString).Length) & LSet(dgdSensors.Rows(n).Item("SensorAliasName").ToString, 30) & dgdSensors.Rows(n).Item("MonthlySensorMin").ToString & Space(30 - (dgdSensors.Rows(n).Item("MonthlySensorMin").ToString).Length) & dgdSensors.Rows(n).Item("MonthlySensorMax").ToString & Space(30 - (dgdSensors.Rows(n).Item("MonthlySensorMax").ToString).Length) & dgdSensors.Rows(n).Item("MeasurementUnit").ToString & Space(30 - (dgdSensors.Rows(n).Item("MeasurementUnit").ToString).Length) & dgdSensors.Rows(n).Item("FK_SensorTypeID").ToString & Space(30 - (dgdSensors.Rows(n).Item("FK_SensorTypeID").ToString).Length) & dgdSensors.Rows(n).Item("ValueQuality").ToString & Space(30 - (dgdSensors.Rows(n).Item("ValueQuality").ToString).Length) & dgdSensors.Rows(n).Item("IsSendingAlarm").ToString & Space(30 - (dgdSensors.Rows(n).Item("IsSendingAlarm").ToString).Length) & dgdSensors.Rows(n).Item("JoinSensorType_LoggerModuleID").ToString & Space(30 - (dgdSensors.Rows(n).Item("JoinSensorType_LoggerModuleID").ToString).Length) & dgdSensors.Rows(n).Item("SensorValue").ToString & Space(30 - (dgdSensors.Rows(n).Item("SensorValue").ToString).Length))

                    Next

                    ' Closing the writer also closes fs; these lines run only when every row was
                    ' written without an exception.
                    s.Flush()
                    s.Close()
                    fs.Dispose()
                Catch ex As Exception

                End Try
            Catch ex As Exception

            End Try
        Catch ex As Exception

        End Try

    End Sub


End Class
