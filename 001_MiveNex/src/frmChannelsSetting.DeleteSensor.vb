' After a sound and a confirmation prompt, deletes the sensor links and formulas of each row
' ticked in the grid, then rebuilds the grid from the station's sensor list and rewrites that
' station's fixed-width sensor configuration file. The station is chosen by stWmocode, and the
' class-level tables tbls, tblSensor, tblSensor1 and dgdSensors are passed to DatabaseLayer calls
' and read straight after. Option Compare Text makes the string equality tests here, such as the
' "Arithmetic" channel check, ignore case. Many steps sit in empty Catch blocks, so a step that
' throws there just leaves its part undone.
Option Compare Text
Imports System.IO
Partial Public Class frmChannelsSetting
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs in three stages, each in its own Try: confirm, then delete and reload the grid, then
    ''' rewrite the config file. b holds the prompt's answer and stays 0 if the prompt cannot be
    ''' shown.
    ''' </summary>
    Private Sub btnSensorDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSensorDel.Click
        Dim r, b As Long
        b = 0
        r = 0
        Dim path As String = My.Application.Info.DirectoryPath
        Try
            ' The sound file is taken from the application folder. My.Computer.Audio.Play plays it
            ' in the background, so the prompt appears while it sounds, and a missing or bad file
            ' is ignored by the empty Catch.
            Dim folderName As String = path & "\" & "alarm.wav".ToString
            My.Computer.Audio.Play(folderName)
        Catch ex As Exception
        End Try
        Try
            ' Each ticked row passes its SenID to the select call along with tbls, but the prompt
            ' names only the ChannelName in row 0 of tbls. If tbls has no rows, Rows(0) throws, b
            ' stays 0 and nothing is deleted.
            For i As Integer = 0 To DGRD.Rows.Count - 1
                If DGRD.Rows(i).Cells("SSelect").Value = True Then
                    DatabaseLayer.usp_tblJoinSensorType_LoggerModule_SelectRow(tbls, DGRD.Rows(i).Cells("SenID").Value)
                End If
            Next
            ' The question is built from message codes _0073 and _0072, in the language stored in
            ' the registry, placed on either side of the channel name.
            b = MsgBox( _
                        GetMsgByCode_Lang("_0073", GetRegKey("Software\Lordabex\AWS\Config", "language")) & _
                         tbls.Rows(0)("ChannelName") & _
                         GetMsgByCode_Lang("_0072", GetRegKey("Software\Lordabex\AWS\Config", "language")), _
                        MsgBoxStyle.YesNo, _
                         My.Application.Info.AssemblyName)
        Catch ex As Exception
        End Try

        ' 7 is the No result of MsgBox. It, or the 0 left when the prompt throws, stops before
        ' the deletion.
        If b = 7 Or b = 0 Then
            Exit Sub


        End If

        ' flagchange is set as soon as the user confirms and before any delete runs, so it stays
        ' True even if a delete then fails.
        flagchange = True
        Try
            For j As Integer = 0 To DGRD.Rows.Count - 1
                If DGRD.Rows(j).Cells("SSelect").Value = True Then
                    ' The sensor link and its formula rows are both removed by the same SenID, one
                    ' pair of calls per ticked row.
                    DatabaseLayer.DeleteFromtbltblJoinSensorType_LoggerModule(DGRD.Rows(j).Cells("SenID").Value)
                    DatabaseLayer.DeleteFromtblFormula(DGRD.Rows(j).Cells("SenID").Value)
                End If
            Next
            Try
                DGRD.Rows.Clear()
            Catch ex As Exception
            End Try
            ' The grid is rebuilt from scratch with one row added per tblSensor row, so grid row i
            ' matches tblSensor row i. The later AliasNameCombo loop passes that same index.
            DatabaseLayer.GetSensors_Of_Staion(tblSensor, stWmocode)
            For i As Integer = 0 To tblSensor.Rows.Count - 1
                DGRD.Rows.Add()


                DGRD.Rows(i).Cells("SenID").Value = tblSensor.Rows(i).Item("JoinSensorType_LoggerModuleID")

                DGRD.Rows(i).Cells("SenOwner").Value = tblSensor.Rows(i).Item("LoggerModuleName")

                ' Column 5 is cast to a combo cell. Its only item is the current alias, which is
                ' also made the selected value.
                Dim Combo2 As DataGridViewComboBoxCell = DGRD.Rows(i).Cells(5)
                Combo2.Items.Add(tblSensor.Rows(i).Item("SensorAliasName"))
                Combo2.Value = tblSensor.Rows(i).Item("SensorAliasName")
                DGRD.Rows(i).Cells("SenName").Value = tblSensor.Rows(i).Item("ChannelName")

                DGRD.Rows(i).Cells("SenType").Value = tblSensor.Rows(i).Item("SensorTypeName")
                DGRD.Rows(i).Cells("SenValue").Value = tblSensor.Rows(i).Item("SensorValue")


                DGRD.Rows(i).Cells("SenUnit").Value = tblSensor.Rows(i).Item("MeasurementUnit")
                ' For an Arithmetic channel, the formula and unit come from row 0 of tblSensor1
                ' and replace the unit just set. If that lookup throws, the row keeps an empty
                ' formula and the tblSensor unit. Every other channel shows "-".
                Try
                    If tblSensor.Rows(i).Item("ChannelName") = "Arithmetic" Then
                        DatabaseLayer.usp_tblJoinSensorType_LoggerModule_SelectAll_ArithmeticFormul(tblSensor1, stWmocode, tblSensor.Rows(i).Item("JoinSensorType_LoggerModuleID"))

                        DGRD.Rows(i).Cells("formula").Value = tblSensor1.Rows(0)("Formula")
                        DGRD.Rows(i).Cells("SenUnit").Value = tblSensor1.Rows(0)("Unit")


                    Else
                        DGRD.Rows(i).Cells("formula").Value = "-"

                    End If
                Catch ex As Exception
                End Try
            Next
        Catch ex As Exception
            ' Only errors outside the per-row Try reach here, such as a failed delete, so the grid
            ' may be left partly rebuilt.
            MsgBox(ex.Message, MsgBoxStyle.Critical, My.Application.Info.AssemblyName)
        End Try
        Try
            ' Runs only after every grid row exists. An exception ends the loop, and the remaining
            ' rows are skipped.
            For j As Integer = 0 To tblSensor.Rows.Count - 1
                AliasNameCombo(tblSensor.Rows(j).Item("SensorTypeName"), j, tblSensor.Rows(j).Item("SensorAliasName"))
            Next
        Catch ex As Exception
        End Try
        Try
            DatabaseLayer.usp_GetSensorsOfStation_config(dgdSensors, stWmocode)
            ' The file name is appended straight to the LoggingPath registry value, so that value
            ' needs its own trailing separator. FileMode.Create replaces any earlier file for the
            ' station.
            Dim fs As New FileStream(GetRegKey("Software\Lordabex\AWS\Config", "LoggingPath") & "ConfigSensors_" & stWmocode & ".txt", FileMode.Create, FileAccess.Write, FileShare.ReadWrite)
            Dim sw As New StreamWriter(fs)
            Try
                ' Each field is padded to 30 characters. For example, "WMOCode" (7 chars) gets 23
                ' spaces. LSet cuts a longer channel or alias name to 30. Space throws on a negative
                ' count, so any other value over 30 characters stops the writing at that row.
                sw.WriteLine("WMOCode" + Space(30 - "WMOCode".Length) + _
                             "FK_LoggerModuleID" + Space(30 - "FK_LoggerModuleID".Length) + _
                             "ChannelName" + Space(30 - "ChannelName".Length) + _
                             "LastValueUpdatedDateTime" + Space(30 - "LastValueUpdatedDateTime".Length) + _
                             "SensorAliasName" + Space(30 - "SensorAliasName".Length) + _
                             "SensorLocalMinValue" + Space(30 - "SensorLocalMinValue".Length) + _
                             "SensorLocalMaxValue" + Space(30 - "SensorLocalMaxValue".Length) + _
                             "MeasurementUnit" + Space(30 - "MeasurementUnit".Length) + _
                             "FK_SensorTypeID" + Space(30 - "FK_SensorTypeID".Length) + _
                             "ValueQuality" + Space(30 - "ValueQuality".Length) + _
                             "IsSendingAlarm" + Space(30 - "IsSendingAlarm".Length) + _
                             "JoinSensorType_LoggerModuleID" + Space(30 - "JoinSensorType_LoggerModuleID".Length) + _
                             "SensorValue" + Space(30 - "SensorValue".Length))
                Try
                    ' Writes one line per dgdSensors row, with fields in the same order as the
                    ' header line.
                    For i As Integer = 0 To dgdSensors.Rows.Count - 1
                        sw.WriteLine(stWmocode & Space(30 - stWmocode.ToString().Length) & _
                                       dgdSensors.Rows(i).Item("FK_LoggerModuleID") & Space(30 - dgdSensors.Rows(i).Item("FK_LoggerModuleID").ToString().Length) & _
                                       LSet(dgdSensors.Rows(i).Item("ChannelName").ToString(), 30) & _
                                       dgdSensors.Rows(i).Item("LastValueUpdatedDateTime").ToString() & Space(30 - dgdSensors.Rows(i).Item("LastValueUpdatedDateTime").ToString().Length) & _
                                       LSet(dgdSensors.Rows(i).Item("SensorAliasName").ToString(), 30) & _
                                       dgdSensors.Rows(i).Item("MonthlySensorMin").ToString() & Space(30 - dgdSensors.Rows(i).Item("MonthlySensorMin").ToString().Length) & _
                                       dgdSensors.Rows(i).Item("MonthlySensorMax").ToString() & Space(30 - dgdSensors.Rows(i).Item("MonthlySensorMax").ToString().Length) & _
                                       dgdSensors.Rows(i).Item("MeasurementUnit").ToString() & Space(30 - dgdSensors.Rows(i).Item("MeasurementUnit").ToString().Length) & _
                                       dgdSensors.Rows(i).Item("FK_SensorTypeID").ToString() & Space(30 - dgdSensors.Rows(i).Item("FK_SensorTypeID").ToString().Length) & _
                                       dgdSensors.Rows(i).Item("ValueQuality").ToString() & Space(30 - dgdSensors.Rows(i).Item("ValueQuality").ToString().Length) & _
                                       dgdSensors.Rows(i).Item("IsSendingAlarm").ToString() & Space(30 - dgdSensors.Rows(i).Item("IsSendingAlarm").ToString().Length) & _
                                       dgdSensors.Rows(i).Item("JoinSensorType_LoggerModuleID").ToString() & Space(30 - dgdSensors.Rows(i).Item("JoinSensorType_LoggerModuleID").ToString().Length) & _
                                       dgdSensors.Rows(i).Item("SensorValue").ToString() & Space(30 - dgdSensors.Rows(i).Item("SensorValue").ToString().Length))
                    Next
                    ' Flushes and closes when every row is written. The Finally below closes the
                    ' writer and stream again, which also covers a row that throws part way.
                    sw.Flush()
                    sw.Close()
                    fs.Dispose()
                Catch ex As Exception
                End Try
            Catch ex As Exception
            Finally
                sw.Close()
                fs.Dispose()
            End Try
        Catch ex As Exception
        End Try
    End Sub

End Class
