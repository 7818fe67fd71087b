' Handles the manual input checkbox on the channel settings form. It stores the new state in the
' registry, then either adds manual input sensors to the database or deletes them after the user
' confirms. Both branches end the same way: they reload tblSensor for stWmocode, rebuild the DGRD
' grid row by row, then call AliasNameComboAndOthers for each row. That last pass relies on grid
' row Ci matching tblSensor row Ci. Option Compare Text makes string comparisons here, such as the
' "Arithmetic" test, ignore case.
Option Compare Text

Partial Public Class frmChannelsSetting
    Inherits System.Windows.Forms.Form

#Region "Events"

#Region "Manual Input"
    ''' <summary>
    ''' Manual Input
    ''' </summary>
    Private Sub chbxManualInpit_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbxManualInpit.CheckedChanged
        ' Set first, so it is already True even when a later step exits early.
        flagchange = True
        ' The registry value is written before any database work, so it follows the checkbox even
        ' if saving or deleting fails.
        SetRegKey("Software\Lordabex\AWS\Config", "ManualInpit", chbxManualInpit.Checked)
        Dim res As Long = 0
        If chbxManualInpit.Checked = True Then
            Dim tblManualInpit As New DataTable
            Try
                tblManualInpit.Clear()
                tblManualInpit.Columns.Add("ChannelName")
                tblManualInpit.Columns.Add("SensorAliasName")
                tblManualInpit.Columns.Add("SensorValue")
                tblManualInpit.Columns.Add("IsSendingAlarm")
                tblManualInpit.Columns.Add("LastValueUpdatedDateTime")
                tblManualInpit.Columns.Add("SensorTypeName")
                ' Columns added by name alone hold strings, so the 0 written to IsSendingAlarm is
                ' stored as the text "0".
                tblManualInpit.Columns.Add("FK_LoggerModuleID")

                'Hail
                If DatabaseLayer.ISSensorExist("Hail") = True Then
                Else
                    ' The table is still empty at this point, so Hail can use row 0 directly.
                    tblManualInpit.Rows.Add()
                    ' Subtraction binds tighter than &, so Count - 1 is worked out first: with
                    ' stWmocode "40754" and 3 module items the key is "40754" & "0" & 2 =
                    ' "4075402".
                    tblManualInpit.Rows(0).Item("FK_LoggerModuleID") = stWmocode.ToString() & "0" & cmbModule.Items.Count - 1
                    tblManualInpit.Rows(0).Item("SensorTypeName") = "Manual Input"
                    ' In a custom .NET format the "/" is replaced by the current culture's date
                    ' separator, so the stored text can vary by machine.
                    tblManualInpit.Rows(0).Item("LastValueUpdatedDateTime") = Format(Now, "yyyy/MM/dd HH:mm:ss")
                    tblManualInpit.Rows(0).Item("SensorValue") = Nothing
                    tblManualInpit.Rows(0).Item("SensorAliasName") = "Hail"
                    tblManualInpit.Rows(0).Item("ChannelName") = "Phenomenon"
                    tblManualInpit.Rows(0).Item("IsSendingAlarm") = 0
                End If
                'Thunder Storme
                If DatabaseLayer.ISSensorExist("Thunder Storme") = True Then
                Else
                    ' Later blocks append a row and fill the last row, because earlier sensors may
                    ' have been skipped and row 0 may not exist.
                    tblManualInpit.Rows.Add()
                    tblManualInpit.Rows(tblManualInpit.Rows.Count - 1).Item("FK_LoggerModuleID") = stWmocode.ToString() & "0" & cmbModule.Items.Count - 1
                    tblManualInpit.Rows(tblManualInpit.Rows.Count - 1).Item("SensorTypeName") = "Manual Input"
                    tblManualInpit.Rows(tblManualInpit.Rows.Count - 1).Item("LastValueUpdatedDateTime") = Format(Now, "yyyy/MM/dd HH:mm:ss")
                    tblManualInpit.Rows(tblManualInpit.Rows.Count - 1).Item("SensorValue") = Nothing
                    tblManualInpit.Rows(tblManualInpit.Rows.Count - 1).Item("SensorAliasName") = "Thunder Storme"
                    tblManualInpit.Rows(tblManualInpit.Rows.Count - 1).Item("ChannelName") = "Phenomenon"
                    tblManualInpit.Rows(tblManualInpit.Rows.Count - 1).Item("IsSendingAlarm") = 0
                End If
                'Snow Depth
                If DatabaseLayer.ISSensorExist("Snow Depth") = True Then
                Else
                    tblManualInpit.Rows.Add()
                    tblManualInpit.Rows(tblManualInpit.Rows.Count - 1).Item("FK_LoggerModuleID") = stWmocode.ToString() & "0" & cmbModule.Items.Count - 1
                    tblManualInpit.Rows(tblManualInpit.Rows.Count - 1).Item("SensorTypeName") = "Manual Input"
                    tblManualInpit.Rows(tblManualInpit.Rows.Count - 1).Item("LastValueUpdatedDateTime") = Format(Now, "yyyy/MM/dd HH:mm:ss")
                    tblManualInpit.Rows(tblManualInpit.Rows.Count - 1).Item("SensorValue") = Nothing
                    tblManualInpit.Rows(tblManualInpit.Rows.Count - 1).Item("SensorAliasName") = "Snow Depth"
                    tblManualInpit.Rows(tblManualInpit.Rows.Count - 1).Item("ChannelName") = "Phenomenon"
                    tblManualInpit.Rows(tblManualInpit.Rows.Count - 1).Item("IsSendingAlarm") = 0
                End If
                'Visibility
                If DatabaseLayer.ISSensorExist("Visibility") = True Then
                Else
                    tblManualInpit.Rows.Add()
                    tblManualInpit.Rows(tblManualInpit.Rows.Count - 1).Item("FK_LoggerModuleID") = stWmocode.ToString() & "0" & cmbModule.Items.Count - 1
                    tblManualInpit.Rows(tblManualInpit.Rows.Count - 1).Item("SensorTypeName") = "Manual Input"
                    tblManualInpit.Rows(tblManualInpit.Rows.Count - 1).Item("LastValueUpdatedDateTime") = Format(Now, "yyyy/MM/dd HH:mm:ss")
                    tblManualInpit.Rows(tblManualInpit.Rows.Count - 1).Item("SensorValue") = Nothing
                    tblManualInpit.Rows(tblManualInpit.Rows.Count - 1).Item("SensorAliasName") = "Visibility"
                    tblManualInpit.Rows(tblManualInpit.Rows.Count - 1).Item("ChannelName") = "Phenomenon"
                    tblManualInpit.Rows(tblManualInpit.Rows.Count - 1).Item("IsSendingAlarm") = 0
                End If
            Catch ex As Exception
                ' Errors while building rows are logged, and nothing is saved.
                WriteLog("Save_Sensors_Of_Station manual input err1" & ex.Message)
                ' Leaving here also skips the grid reload, so the grid keeps its earlier contents.
                Exit Sub
            End Try

            'Insert in DB
            Try
                ' If all four sensors already exist, an empty table is passed. A failure is only
                ' logged, and the grid is still reloaded below.
                DatabaseLayer.Save_Sensors_Of_Station(tblManualInpit)
            Catch ex As Exception
                WriteLog("Save_Sensors_Of_Station manual input err2" & ex.Message)
            End Try


            ' Errors while filling the grid are swallowed, so the grid can be left partly filled.
            Try

                Try
                    DGRD.Rows.Clear()
                    ' If loading fails, the grid is left empty.
                    DatabaseLayer.GetSensors_Of_Staion(tblSensor, stWmocode)
                Catch ex As Exception
                    Exit Sub
                End Try

                ' The grid was just cleared and rows are added in table order, so DGRD row Ci
                ' always matches tblSensor row Ci.
                For Ci As Integer = 0 To tblSensor.Rows.Count - 1
                    DGRD.Rows.Add()
                    DGRD.Rows(Ci).Cells("SenID").Value = tblSensor.Rows(Ci).Item("JoinSensorType_LoggerModuleID")
                    DGRD.Rows(Ci).Cells("SenOwner").Value = tblSensor.Rows(Ci).Item("LoggerModuleName")
                    Dim cmb As DataGridViewComboBoxCell
                    ' Column 5 is read by index as a combo cell. The alias is added as its only
                    ' item before being set as its value, so the value is one of the listed
                    ' choices.
                    cmb = DGRD.Rows(Ci).Cells(5)
                    cmb.Items.Add(tblSensor.Rows(Ci).Item("SensorAliasName"))
                    cmb.Value = tblSensor.Rows(Ci).Item("SensorAliasName")
                    DGRD.Rows(Ci).Cells("SenName").Value = tblSensor.Rows(Ci).Item("ChannelName")
                    DGRD.Rows(Ci).Cells("SenType").Value = tblSensor.Rows(Ci).Item("SensorTypeName")
                    DGRD.Rows(Ci).Cells("SenValue").Value = tblSensor.Rows(Ci).Item("SensorValue")
                    DGRD.Rows(Ci).Cells("SenUnit").Value = tblSensor.Rows(Ci).Item("MeasurementUnit")

                    ' A ChannelName of "arithmetic" in any case matches, because text comparison
                    ' ignores case.
                    If (tblSensor.Rows(Ci).Item("ChannelName") = "Arithmetic") = True Then
                        ' The formula lookup fills tblSensor1. Its first row supplies the formula
                        ' and replaces MeasurementUnit with its Unit. With no rows the formula
                        ' shows "-" and the unit stays as loaded.
                        DatabaseLayer.usp_tblJoinSensorType_LoggerModule_SelectAll_ArithmeticFormul(tblSensor1, stWmocode, tblSensor.Rows(Ci).Item("JoinSensorType_LoggerModuleID"))
                        DGRD.Rows(Ci).Cells("formula").Value = If(tblSensor1.Rows.Count > 0, tblSensor1.Rows(0).Item("Formula"), "-")
                        If tblSensor1.Rows.Count > 0 Then DGRD.Rows(Ci).Cells("SenUnit").Value = tblSensor1.Rows(0).Item("Unit")
                    Else
                        DGRD.Rows(Ci).Cells("formula").Value = "-"
                    End If

                    ' Because this sits inside the loop, Next is enabled only when at least one
                    ' sensor row was loaded.
                    btnNext.Enabled = True
                Next
            Catch ex As Exception

            End Try

            Try
                For Ci As Integer = 0 To tblSensor.Rows.Count - 1
                    ' This runs as a separate pass after the grid is complete. An exception stops
                    ' the remaining rows with no message.
                    AliasNameComboAndOthers(tblSensor.Rows(Ci).Item("SensorTypeName"), Ci, tblSensor.Rows(Ci).Item("SensorAliasName"))
                Next
            Catch ex As Exception

            End Try
        Else
            'manual input
            Dim path As String
            ' alarm.wav is looked for beside the executable. A missing file throws, and the catch
            ' ignores it.
            path = My.Application.Info.DirectoryPath
            Try
                Dim filepath As String = path & "\" & "alarm.wav".ToString
                ' Audio.Play with only a path plays in the background, so the prompt below appears
                ' while the sound is still playing.
                My.Computer.Audio.Play(filepath)
            Catch ex As Exception
            End Try

            Try
                ' The text comes from message code _0074 in the language stored in the registry.
                ' No stops the deletion, and so does a prompt that throws and leaves res at 0.
                res = MsgBox(GetMsgByCode_Lang("_0074", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.YesNo, My.Application.Info.AssemblyName)
            Catch ex As Exception
            End Try

            ' vbNo and 0 both leave the sensors and the grid unchanged. The registry value written
            ' above stays unchecked either way.
            If res = vbNo Or res = 0 Then Exit Sub

            Try
                ' The success message is shown before the reload. A failure while reloading is
                ' caught by the inner blocks and does not change that message.
                DatabaseLayer.tblJoinSensorType_LoggerModule_Delete_ManualInput()
                MsgBox("Manual Input Deleted successfully.")
                ' This repeats the grid rebuild from the checked branch, so the removed manual
                ' input rows disappear from DGRD.
                Try
                    Try
                        DGRD.Rows.Clear()
                        DatabaseLayer.GetSensors_Of_Staion(tblSensor, stWmocode)
                    Catch ex As Exception
                        ' If the reload fails, the grid stays cleared even though the delete
                        ' succeeded.
                        Exit Sub
                    End Try


                    For Ci As Integer = 0 To tblSensor.Rows.Count - 1
                        DGRD.Rows.Add()
                        DGRD.Rows(Ci).Cells("SenID").Value = tblSensor.Rows(Ci).Item("JoinSensorType_LoggerModuleID")
                        DGRD.Rows(Ci).Cells("SenOwner").Value = tblSensor.Rows(Ci).Item("LoggerModuleName")
                        Dim cmb As DataGridViewComboBoxCell
                        cmb = DGRD.Rows(Ci).Cells(5)
                        cmb.Items.Add(tblSensor.Rows(Ci).Item("SensorAliasName"))
                        cmb.Value = tblSensor.Rows(Ci).Item("SensorAliasName")
                        DGRD.Rows(Ci).Cells("SenName").Value = tblSensor.Rows(Ci).Item("ChannelName")
                        DGRD.Rows(Ci).Cells("SenType").Value = tblSensor.Rows(Ci).Item("SensorTypeName")
                        DGRD.Rows(Ci).Cells("SenValue").Value = tblSensor.Rows(Ci).Item("SensorValue")
                        DGRD.Rows(Ci).Cells("SenUnit").Value = tblSensor.Rows(Ci).Item("MeasurementUnit")

                        ' The comparison ignores case here as well, under Option Compare Text.
                        If (tblSensor.Rows(Ci).Item("ChannelName") = "Arithmetic") = True Then
                            DatabaseLayer.usp_tblJoinSensorType_LoggerModule_SelectAll_ArithmeticFormul(tblSensor1, stWmocode, tblSensor.Rows(Ci).Item("JoinSensorType_LoggerModuleID"))
                            DGRD.Rows(Ci).Cells("formula").Value = If(tblSensor1.Rows.Count > 0, tblSensor1.Rows(0).Item("Formula"), "-")

                            If tblSensor1.Rows.Count > 0 Then DGRD.Rows(Ci).Cells("SenUnit").Value = tblSensor1.Rows(0).Item("Unit")
                        Else
                            DGRD.Rows(Ci).Cells("formula").Value = "-"
                        End If

                        ' Next is enabled only when at least one sensor row remains after the
                        ' delete.
                        btnNext.Enabled = True
                    Next
                Catch ex As Exception

                End Try
                Try

                    For Ci As Integer = 0 To tblSensor.Rows.Count - 1
                        ' This runs only after the grid is filled, because AliasNameComboAndOthers
                        ' takes the grid row index Ci.
                        AliasNameComboAndOthers(tblSensor.Rows(Ci).Item("SensorTypeName"), Ci, tblSensor.Rows(Ci).Item("SensorAliasName"))
                    Next
                Catch ex As Exception

                End Try

            Catch ex As Exception
                ' Reached only when the delete call or the success message throws. Grid errors are
                ' handled by the inner blocks.
                MsgBox("Manual Input can not Deleted successfully.")
            End Try

        End If
    End Sub

#End Region

#End Region
End Class
