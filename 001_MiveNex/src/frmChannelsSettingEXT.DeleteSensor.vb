' Deletes the sensor channels ticked in the grid, then rebuilds the grid and a text snapshot of
' the station's sensor configuration. The user is asked to confirm first; a failed lookup or
' prompt ends the handler with nothing deleted. Each ticked row's SenID is used to delete that
' channel's join row and its formula rows. The grid is then refilled from tblSensor for stWmocode,
' with the alias combos rebuilt. Last, a file of fixed-width columns is rewritten from dgdSensors.
' Option Compare Text makes the string comparisons here case-insensitive, so "arithmetic" also
' matches the Arithmetic test.
Option Compare Text
Imports System.IO
Imports System.IO.Ports
Imports System.Data.SqlClient
Partial Public Class frmChannelsSettingEXT
    Inherits System.Windows.Forms.Form

    Private Sub btnSensorDel_Click(sender As System.Object, e As System.EventArgs) Handles btnSensorDel.Click
        Dim a, d As String
        Dim i As Integer
        Dim YesNo As Long = 0
        Dim DeleteSensorSelectedON As Long = 0

        a = My.Application.Info.DirectoryPath

        Try
            Try
                ' The sound plays only as a warning; any failure to play it is swallowed so the
                ' confirmation still appears.
                d = a & "\" & "alarm.wav".ToString
                My.Computer.Audio.Play(d)
            Catch ex As Exception

            End Try

            ' Each ticked row runs the lookup into the shared tbls, so the prompt shows row 0 of
            ' tbls as the last lookup left it.
            For i = 0 To DGRD.Rows.Count - 1
                If DGRD.Rows(i).Cells("SSelect").Value = True Then
                    DatabaseLayer.usp_tblJoinSensorType_LoggerModule_SelectRow(tbls, DGRD.Rows(i).Cells("SenID").Value)
                End If
            Next i

            ' The message is built from two localized fragments around the channel name, with the
            ' language read from the registry. With no row ticked and tbls empty, Rows(0) throws
            ' and YesNo stays 0.
            YesNo = MsgBox(GetMsgByCode_Lang("_0073", GetRegKey("Software\Lordabex\AWS\Config", "language")) & tbls.Rows(0)("ChannelName") & GetMsgByCode_Lang("_0072", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.YesNo, My.Application.Info.AssemblyName)
        Catch ex As Exception

        End Try

        ' No stops here. YesNo starts at 0 and keeps that value if the lookup or the prompt
        ' throws, so the deletes below do not run in that case either.
        If YesNo = MsgBoxResult.No Or YesNo = 0 Then
            Exit Sub
        End If

        ' This is set before any delete runs, so it stays set even if a delete below throws
        ' partway through.
        flagchange = True

        Try
            ' A delete that throws leaves the earlier rows deleted and skips the rest, including
            ' the grid rebuild.
            For i = 0 To DGRD.Rows.Count - 1
                If DGRD.Rows(i).Cells("SSelect").Value = True Then
                    ' The join row and its formula rows are removed by the same SenID value.
                    DatabaseLayer.DeleteFromtbltblJoinSensorType_LoggerModule(DGRD.Rows(i).Cells("SenID").Value)
                    DatabaseLayer.DeleteFromtblFormula(DGRD.Rows(i).Cells("SenID").Value)
                End If
            Next i

            Try
                ' The grid is emptied first so that grid row i lines up with tblSensor row i in
                ' the loop below.
                DGRD.Rows.Clear()
            Catch ex As Exception

            End Try


            DatabaseLayer.usp_GetSensorsOfStation_ByMainExt(tblSensor, stWmocode, True)
            For i = 0 To tblSensor.Rows.Count - 1
                DGRD.Rows.Add()

                DGRD.Rows(i).Cells("SenID").Value = tblSensor.Rows(i).Item("JoinSensorType_LoggerModuleID")

                DGRD.Rows(i).Cells("SenOwner").Value = tblSensor.Rows(i).Item("LoggerModuleName")

                ' This cell is taken by column index 5, not by name. It holds only the row's
                ' current alias until AliasNameCombo runs below.
                Dim combo As DataGridViewComboBoxCell = DGRD.Rows.Item(i).Cells(5)
                With combo
                    .Items.Add(tblSensor.Rows(i).Item("SensorAliasName"))
                    .Value = tblSensor.Rows(i).Item("SensorAliasName")
                End With

                DGRD.Rows(i).Cells("SenName").Value = tblSensor.Rows(i).Item("ChannelName")
                'FillValue

                DGRD.Rows(i).Cells("SenType").Value = tblSensor.Rows(i).Item("SensorTypeName")
                DGRD.Rows(i).Cells("SenValue").Value = tblSensor.Rows(i).Item("SensorValue")
                DGRD.Rows(i).Cells("SenUnit").Value = tblSensor.Rows(i).Item("MeasurementUnit")

                Try
                    ' For Arithmetic channels a second query supplies the formula and a unit that
                    ' replaces the one set above. If that query returns no rows, Rows(0) throws,
                    ' and the cells keep their earlier values.
                    If tblSensor.Rows(i).Item("ChannelName") = "Arithmetic" Then
                        DatabaseLayer.usp_tblJoinSensorType_LoggerModule_SelectAll_ArithmeticFormul(tblSensor1, stWmocode, tblSensor.Rows(i).Item("JoinSensorType_LoggerModuleID"))
                        DGRD.Rows(i).Cells("formula").Value = tblSensor1.Rows(0).Item("Formula")
                        DGRD.Rows(i).Cells("SenUnit").Value = tblSensor1.Rows(0).Item("Unit")
                    Else
                        DGRD.Rows(i).Cells("formula").Value = "-"
                    End If
                Catch ex As Exception

                End Try

            Next i
        Catch ex As Exception

        End Try

        Try
            For i = 0 To tblSensor.Rows.Count - 1
                ' This runs after the grid is fully rebuilt, once per row, with the row's sensor
                ' type name, row index and current alias.
                AliasNameCombo(tblSensor.Rows(i).Item("SensorTypeName"), i, tblSensor.Rows(i).Item("SensorAliasName"))
            Next i
        Catch ex As Exception

        End Try

        Try
            ' dgdSensors is filled again after the deletes, so the file lists only the sensors
            ' that remain.
            DatabaseLayer.usp_GetSensorsOfStation_config(dgdSensors, stWmocode)
            ' The registry path is joined to the name with no separator added. For station code X
            ' it ends in ConfigSensors_X.txt. FileMode.Create empties any earlier file of that
            ' name.
            Dim fs As New System.IO.FileStream(GetRegKey("Software\Lordabex\AWS\Config\Ext", "LoggingPath") & "ConfigSensors_" & stWmocode & ".txt", FileMode.Create, FileAccess.Write, FileShare.ReadWrite)

            Dim sw As StreamWriter
            sw = New StreamWriter(fs)
            Try

                ' Every field is padded with Space(30 - length) to a 30-character column.
                ' "ChannelName" has 11 characters and gets 19 spaces. LSet cuts a longer channel or
                ' alias name to 30. Any other value longer than 30 characters makes Space throw,
                ' and no rows from that one on are written.
                sw.WriteLine("WMOCode" & Space(30 - "WMOCode".Length) & "FK_LoggerModuleID" & Space(30 - "FK_LoggerModuleID".Length) & "ChannelName" & Space(30 - "ChannelName".Length) & "LastValueUpdatedDateTime" & Space(30 - "LastValueUpdatedDateTime".Length) & "SensorAliasName" & Space(30 - "SensorAliasName".Length) & "SensorLocalMinValue" & Space(30 - "SensorLocalMinValue".Length) & "SensorLocalMaxValue" & Space(30 - "SensorLocalMaxValue".Length) & "MeasurementUnit" & Space(30 - "MeasurementUnit".Length) & "FK_SensorTypeID" & Space(30 - "FK_SensorTypeID".Length) & "ValueQuality" & Space(30 - "ValueQuality".Length) & "IsSendingAlarm" & Space(30 - "IsSendingAlarm".Length) & "JoinSensorType_LoggerModuleID" & Space(30 - "JoinSensorType_LoggerModuleID".Length) & "SensorValue" & Space(30 - "SensorValue".Length))

                Try

                    For i = 0 To dgdSensors.Rows.Count - 1
                        ' The data columns follow the header's order: the two monthly values sit
                        ' under the two local min and max headers.
                        sw.WriteLine(stWmocode & Space(30 - stWmocode.ToString.Length) & dgdSensors.Rows(i).Item("FK_LoggerModuleID") & Space(30 - dgdSensors.Rows(i).Item("FK_LoggerModuleID").ToString.Length) & LSet(dgdSensors.Rows(i).Item("ChannelName").ToString, 30) & dgdSensors.Rows(i).Item("LastValueUpdatedDateTime").ToString & Space(30 - dgdSensors.Rows(i).Item("LastValueUpdatedDateTime").ToString.Length) & LSet(dgdSensors.Rows(i).Item("SensorAliasName").ToString, 30) & dgdSensors.Rows(i).Item("MonthlySensorMin").ToString & Space(30 - dgdSensors.Rows(i).Item("MonthlySensorMin").ToString.Length) & dgdSensors.Rows(i).Item("MonthlySensorMax").ToString & Space(30 - dgdSensors.Rows(i).Item("MonthlySensorMax").ToString.Length) & dgdSensors.Rows(i).Item("MeasurementUnit").ToString & Space(30 - dgdSensors.Rows(i).Item("MeasurementUnit").ToString.Length) & dgdSensors.Rows(i).Item("FK_SensorTypeID").ToString & Space(30 - dgdSensors.Rows(i).Item("FK_SensorTypeID").ToString.Length) & dgdSensors.Rows(i).Item("ValueQuality").ToString & Space(30 - dgdSensors.Rows(i).Item("ValueQuality").ToString.Length) & dgdSensors.Rows(i).Item("IsSendingAlarm").ToString & Space(30 - dgdSensors.Rows(i).Item("IsSendingAlarm").ToString.Length) & dgdSensors.Rows(i).Item("JoinSensorType_LoggerModuleID").ToString & Space(30 - dgdSensors.Rows(i).Item("JoinSensorType_LoggerModuleID").ToString.Length) & dgdSensors.Rows(i).Item("SensorValue").ToString & Space(30 - dgdSensors.Rows(i).Item("SensorValue").ToString.Length))
                    Next
                    sw.Flush()
                    sw.Close()
                    fs.Dispose()
                Catch ex As Exception

                Finally
                    sw.Close()
                    fs.Dispose()
                End Try


            Catch ex As Exception

            End Try
        Catch ex As Exception

        End Try

    End Sub

End Class
