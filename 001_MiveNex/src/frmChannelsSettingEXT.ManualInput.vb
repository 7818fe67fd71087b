' Handles the manual-input checkbox on the channel settings form. It saves the checkbox state to
' the registry, then either adds the four manual-input sensors that are missing or, after the user
' confirms, deletes the manual-input sensors. Both branches then reload tblSensor for station
' stWmocode and rebuild DGRD row by row, so grid row i matches tblSensor row i. A second pass over
' the same indexes calls AliasNameComboAndOthers, so the grid has to be fully built before it
' runs.
Option Compare Text

Partial Public Class frmChannelsSettingEXT
    Inherits System.Windows.Forms.Form

#Region "Declaration"
#End Region

    Private Sub chbxManualInpit_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chbxManualInpit.CheckedChanged
        ' The form is marked as changed before anything else, so the flag stays set even when the
        ' user cancels the deletion or a later step fails.
        flagchange = True

        ' The registry value is written before the branch, so it follows the checkbox even when
        ' the deletion below is cancelled.
        SetRegKey("Software\Lordabex\AWS\Config\Ext", "ManualInpit", chbxManualInpit.Checked)

        ' Holds the answer to the delete prompt; 0 means no answer was obtained.
        Dim dr As Long = 0
        If chbxManualInpit.Checked = True Then
            ' Only sensors not already in the database get a row here, so if all four exist, an
            ' empty table is passed to the save.
            Dim dt As New DataTable
            Try
                dt.Clear()

                dt.Columns.Add("ChannelName")
                dt.Columns.Add("SensorAliasName")
                dt.Columns.Add("SensorValue")
                dt.Columns.Add("IsSendingAlarm")
                dt.Columns.Add("LastValueUpdatedDateTime")
                dt.Columns.Add("SensorTypeName")
                dt.Columns.Add("FK_LoggerModuleID")

                If Not DatabaseLayer.ISSensorExist("Hail") Then
                    ' Hail is checked first, so the table is still empty and the new row is index
                    ' 0; the later blocks use Count - 1 instead.
                    dt.Rows.Add()
                    ' The module key is the station code, then "0", then the index of the last
                    ' module in cmbModule; with code "X" and 3 items this gives "X02", and with 12
                    ' items it gives "X011".
                    dt.Rows(0)("FK_LoggerModuleID") = stWmocode.ToString() + "0" & (cmbModule.Items.Count - 1)
                    dt.Rows(0)("SensorTypeName") = "Manual Input"
                    ' The timestamp is stored as text in a fixed year-first pattern.
                    dt.Rows(0)("LastValueUpdatedDateTime") = Format(Now, "yyyy/MM/dd HH:mm:ss")
                    dt.Rows(0)("SensorValue") = Nothing
                    dt.Rows(0)("SensorAliasName") = "Hail"
                    dt.Rows(0)("ChannelName") = "Phenomenon"
                    dt.Rows(0)("IsSendingAlarm") = 0
                End If

                If Not DatabaseLayer.ISSensorExist("Thunder Storme") Then
                    dt.Rows.Add()
                    dt.Rows(dt.Rows.Count - 1)("FK_LoggerModuleID") = stWmocode.ToString() + "0" & (cmbModule.Items.Count - 1)
                    dt.Rows(dt.Rows.Count - 1)("SensorTypeName") = "Manual Input"
                    dt.Rows(dt.Rows.Count - 1)("LastValueUpdatedDateTime") = Format(Now, "yyyy/MM/dd HH:mm:ss")
                    dt.Rows(dt.Rows.Count - 1)("SensorValue") = Nothing
                    dt.Rows(dt.Rows.Count - 1)("SensorAliasName") = "Thunder Storme"
                    dt.Rows(dt.Rows.Count - 1)("ChannelName") = "Phenomenon"
                    dt.Rows(dt.Rows.Count - 1)("IsSendingAlarm") = 0
                End If

                If Not DatabaseLayer.ISSensorExist("Snow Depth") Then
                    dt.Rows.Add()
                    dt.Rows(dt.Rows.Count - 1)("FK_LoggerModuleID") = stWmocode.ToString() + "0" & (cmbModule.Items.Count - 1)
                    dt.Rows(dt.Rows.Count - 1)("SensorTypeName") = "Manual Input"
                    dt.Rows(dt.Rows.Count - 1)("LastValueUpdatedDateTime") = Format(Now, "yyyy/MM/dd HH:mm:ss")
                    dt.Rows(dt.Rows.Count - 1)("SensorValue") = Nothing
                    dt.Rows(dt.Rows.Count - 1)("SensorAliasName") = "Snow Depth"
                    dt.Rows(dt.Rows.Count - 1)("ChannelName") = "Phenomenon"
                    dt.Rows(dt.Rows.Count - 1)("IsSendingAlarm") = 0
                End If

                If Not DatabaseLayer.ISSensorExist("Visibility") Then
                    dt.Rows.Add()
                    dt.Rows(dt.Rows.Count - 1)("FK_LoggerModuleID") = stWmocode.ToString() + "0" & (cmbModule.Items.Count - 1)
                    dt.Rows(dt.Rows.Count - 1)("SensorTypeName") = "Manual Input"
                    dt.Rows(dt.Rows.Count - 1)("LastValueUpdatedDateTime") = Format(Now, "yyyy/MM/dd HH:mm:ss")
                    dt.Rows(dt.Rows.Count - 1)("SensorValue") = Nothing
                    dt.Rows(dt.Rows.Count - 1)("SensorAliasName") = "Visibility"
                    dt.Rows(dt.Rows.Count - 1)("ChannelName") = "Phenomenon"
                    dt.Rows(dt.Rows.Count - 1)("IsSendingAlarm") = 0
                End If

            Catch ex As Exception
                ' A failure while building the rows is only logged; the save below still runs with
                ' the rows added so far.
                WriteLog_ConfigExt("Save_Sensors_Of_Station manual input err1" & ex.Message)
            End Try

            Try
                ' A save failure is logged, and the grid is still reloaded from whatever the
                ' database now holds.
                DatabaseLayer.Save_Sensors_Of_Station(dt)
            Catch ex As Exception
                WriteLog_ConfigExt("Save_Sensors_Of_Station manual input err2" & ex.Message)
            End Try
            Try
                Try
                    ' The grid is cleared before the reload; if the reload throws, the loop below
                    ' uses the previous contents of tblSensor.
                    DGRD.Rows.Clear()
                    DatabaseLayer.usp_GetSensorsOfStation_ByMainExt(tblSensor, stWmocode, True)
                Catch ex As Exception
                End Try

                ' Grid rows are appended in tblSensor order, so the same index i addresses both
                ' the grid row and the data row.
                For i = 0 To tblSensor.Rows.Count - 1
                    DGRD.Rows.Add()
                    DGRD.Rows(i).Cells("SenID").Value = tblSensor.Rows(i)("JoinSensorType_LoggerModuleID")
                    DGRD.Rows(i).Cells("SenOwner").Value = tblSensor.Rows(i)("LoggerModuleName")
                    Dim senType As DataGridViewComboBoxCell
                    ' The cell at index 5 is cast to a combo cell. Its item list gets only this
                    ' row's alias, so setting that alias as the value is always one of its items.
                    senType = DirectCast(DGRD.Rows(i).Cells(5), DataGridViewComboBoxCell)
                    senType.Items.Add(tblSensor.Rows(i)("SensorAliasName"))
                    senType.Value = tblSensor.Rows(i)("SensorAliasName")
                    DGRD.Rows(i).Cells("SenName").Value = tblSensor.Rows(i)("ChannelName")
                    DGRD.Rows(i).Cells("SenType").Value = tblSensor.Rows(i)("SensorTypeName")
                    DGRD.Rows(i).Cells("SenValue").Value = tblSensor.Rows(i)("SensorValue")
                    DGRD.Rows(i).Cells("SenUnit").Value = tblSensor.Rows(i)("MeasurementUnit")

                    ' With Option Compare Text this test ignores case, so "arithmetic" also
                    ' matches.
                    If tblSensor.Rows(i)("ChannelName") = "Arithmetic" Then
                        ' tblSensor1 is refilled for each arithmetic sensor using that sensor's
                        ' ID; only its first row supplies the formula and the unit.
                        DatabaseLayer.usp_tblJoinSensorType_LoggerModule_SelectAll_ArithmeticFormul(tblSensor1, stWmocode, tblSensor.Rows(i)("JoinSensorType_LoggerModuleID"))
                        ' Only the first formula row is used. If none is returned, the formula
                        ' shows "-".
                        DGRD.Rows(i).Cells("formula").Value = If(tblSensor1.Rows.Count > 0, tblSensor1.Rows(0)("Formula"), "-")
                        If tblSensor1.Rows.Count > 0 Then DGRD.Rows(i).Cells("SenUnit").Value = tblSensor1.Rows(0)("Unit")
                    Else
                        DGRD.Rows(i).Cells("formula").Value = "-"
                    End If
                    ' The Next button is enabled inside the loop, so it is enabled only when at
                    ' least one sensor row was loaded.
                    btnNext.Enabled = True
                Next

            Catch ex As Exception
            End Try

            ' This runs as a separate pass after the grid is complete; any exception stops the
            ' remaining rows without a message.
            Try
                For i = 0 To tblSensor.Rows.Count - 1
                    AliasNameComboAndOthers(tblSensor.Rows(i)("SensorTypeName"), i, tblSensor.Rows(i)("SensorAliasName"))
                Next
            Catch ex As Exception
            End Try

        Else

            ' The application folder is where the alert sound file is looked for.
            Dim path As String = My.Application.Info.DirectoryPath

            Try
                Try
                    Dim str As String = (path & "\") + "alarm.wav".ToString()
                    ' Any failure to play the sound is ignored, so the confirmation prompt still
                    ' appears.
                    My.Computer.Audio.Play(str)
                Catch ex As Exception

                End Try
                ' If MsgBox throws, dr stays 0, and the deletion below does not run.
                dr = MsgBox(GetMsgByCode_Lang("_0074", GetRegKey("Software\Lordabex\AWS\Config", "language")), vbYesNo, My.Application.Info.AssemblyName)
            Catch ex As Exception

            End Try
            ' Only a Yes answer continues. A No answer, or a prompt that failed, returns before
            ' anything is deleted.
            If dr = vbNo Or dr = 0 Then
                Return
            End If

            Try

                ' The success message is shown only if the delete call returns without throwing.
                DatabaseLayer.tblJoinSensorType_LoggerModule_Delete_ManualInput()
                MsgBox("Manual Input Deleted successfully.")
                Try
                    Try
                        DGRD.Rows.Clear()
                        DatabaseLayer.usp_GetSensorsOfStation_ByMainExt(tblSensor, stWmocode, True)
                    Catch ex As Exception
                    End Try

                    ' This rebuild is the same as in the checked branch, so the grid shows the
                    ' sensors left after the deletion.
                    For i = 0 To tblSensor.Rows.Count - 1
                        DGRD.Rows.Add()
                        DGRD.Rows(i).Cells("SenID").Value = tblSensor.Rows(i)("JoinSensorType_LoggerModuleID")
                        DGRD.Rows(i).Cells("SenOwner").Value = tblSensor.Rows(i)("LoggerModuleName")
                        Dim senType As DataGridViewComboBoxCell
                        senType = DirectCast(DGRD.Rows(i).Cells(5), DataGridViewComboBoxCell)
                        senType.Items.Add(tblSensor.Rows(i)("SensorAliasName"))
                        senType.Value = tblSensor.Rows(i)("SensorAliasName")
                        DGRD.Rows(i).Cells("SenName").Value = tblSensor.Rows(i)("ChannelName")
                        DGRD.Rows(i).Cells("SenType").Value = tblSensor.Rows(i)("SensorTypeName")
                        DGRD.Rows(i).Cells("SenValue").Value = tblSensor.Rows(i)("SensorValue")
                        DGRD.Rows(i).Cells("SenUnit").Value = tblSensor.Rows(i)("MeasurementUnit")

                        If tblSensor.Rows(i)("ChannelName") = "Arithmetic" Then
                            DatabaseLayer.usp_tblJoinSensorType_LoggerModule_SelectAll_ArithmeticFormul(tblSensor1, stWmocode, tblSensor.Rows(i)("JoinSensorType_LoggerModuleID"))
                            DGRD.Rows(i).Cells("formula").Value = If(tblSensor1.Rows.Count > 0, tblSensor1.Rows(0)("Formula"), "-")
                            If tblSensor1.Rows.Count > 0 Then DGRD.Rows(i).Cells("SenUnit").Value = tblSensor1.Rows(0)("Unit")
                        Else
                            DGRD.Rows(i).Cells("formula").Value = "-"
                        End If
                        btnNext.Enabled = True
                    Next

                Catch ex As Exception
                End Try

                Try
                    For i = 0 To tblSensor.Rows.Count - 1
                        ' Errors here are caught locally, so they do not lead to the failure
                        ' message below.
                        AliasNameComboAndOthers(tblSensor.Rows(i)("SensorTypeName"), i, tblSensor.Rows(i)("SensorAliasName"))
                    Next
                Catch ex As Exception
                End Try
            Catch ex As Exception
                ' This is reached when the delete call or the success message throws; reload
                ' errors are caught by the inner handlers and never reach it.
                MsgBox("Manual Input can not Deleted successfully.")
            End Try
        End If

    End Sub

End Class
