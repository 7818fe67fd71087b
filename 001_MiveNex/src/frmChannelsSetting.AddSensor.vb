' Adds one sensor to the current station from the form's inputs, then rebuilds the sensor grid
' from the database. The sensor-type combo picks the path. A virtual sensor needs an alias, a
' formula and a channel; it is saved through tblAddSensors and then gets a formula row keyed by
' its alias. Any other type is saved through a table built on the spot, with a module key made
' from the station code and the module index. Both paths turn away an alias that already exists,
' refill tblSensor, write one grid row per sensor and pass each row to AliasNameCombo.
Option Compare Text
Partial Public Class frmChannelsSetting
    Inherits System.Windows.Forms.Form


    Private Sub btnAddVirtual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddVirtual.Click
        ' Set before any validation, so it stays True even when the click exits on a message.
        flagchange = True

        ' Option Compare Text makes this test case-insensitive, so "virtual" also takes this
        ' branch; the "Arithmetic" tests below behave the same way.
        If cmbSentype.SelectedItem = "Virtual" Then

            WriteLog("virtual")

            Try
                ' Or evaluates all three operands; any empty field shows the localized message
                ' _0070, in the language stored in the registry, and ends the click.
                If cmbaliasname.Text = "" Or txtFormula.Text = "" Or cmbchannelName.Text = "" Then
                    MsgBox(GetMsgByCode_Lang("_0070", GetRegKey("Software\Lordabex\AWS\Config", "language")), vbInformation)
                    Exit Sub

                End If
                ' Fills tbl with the row for the selected module and station, and tbl.Rows(0)
                ' supplies the foreign key below. This Try swallows errors, so the click carries
                ' on even if this lookup or the existence check throws.
                DatabaseLayer.GetLoggerModuleIDByModuleName(tbl, cmbModule.SelectedItem, stWmocode)
                ' This test uses the selected list item, while the save below uses the typed text.
                If DatabaseLayer.ISSensorExist(cmbaliasname.SelectedItem) Then
                    MsgBox(GetMsgByCode_Lang("_0071", GetRegKey("Software\Lordabex\AWS\Config", "language")), vbInformation)
                    Exit Sub
                End If
            Catch ex As Exception

            End Try
            WriteLog("GetLoggerModuleIDByModuleName" + tbl.Rows.Count.ToString)

            Try
                ' Clearing first rebuilds the grid and tblSensor from scratch, so grid row i
                ' matches tblSensor row i in the loops below.
                tblAddSensors.Rows.Clear()
                DGRD.Rows.Clear()
                tblSensor.Rows.Clear()
            Catch ex As Exception

            End Try
            ' This flag gates the formula insert; it becomes True only when
            ' Save_Sensors_Of_Station returns without throwing.
            Dim sensorSaved As Boolean = False
            Try
                tblAddSensors.Rows.Add()
                tblAddSensors.Rows(0).Item("ChannelName") = cmbchannelName.Text
                tblAddSensors.Rows(0).Item("SensorAliasName") = cmbaliasname.Text
                ' Count - "1" is late-bound to a number. With station code 123 and three modules,
                ' this gives Val("1232") = 1232.
                tblAddSensors.Rows(0).Item("FK_LoggerModuleID") = Val(mdlConfig.stWmocode.ToString & (cmbModule.Items.Count - 1.ToString))
                tblAddSensors.Rows(0).Item("SensorValue") = 0
                tblAddSensors.Rows(0).Item("LastValueUpdatedDateTime") = Date.Now
                tblAddSensors.Rows(0).Item("SensorTypeName") = "Virtual"
                ' This replaces the value set above, so the saved key is the looked-up
                ' LoggerModuleID. An empty tbl throws here; the catch logs err1 and sensorSaved
                ' stays False.
                tblAddSensors.Rows(0).Item("FK_LoggerModuleID") = tbl.Rows(0).Item("LoggerModuleID")
                tblAddSensors.Rows(0).Item("WMOCode") = mdlConfig.stWmocode
                WriteLog("cmbchannelName.Text=" + cmbchannelName.Text & cmbaliasname.Text & Val(mdlConfig.stWmocode.ToString & (cmbModule.Items.Count - 1.ToString)) & tbl.Rows(0).Item("LoggerModuleID"))
                DatabaseLayer.Save_Sensors_Of_Station(tblAddSensors)
                sensorSaved = True
            Catch ex As Exception
                WriteLog("err1:" + ex.Message)
            End Try
            Try
                ' Drops both rows and columns, so tblAddSen has no schema afterwards.
                tblAddSen.Rows.Clear()
                tblAddSen.Columns.Clear()
            Catch ex As Exception

            End Try
            Try
                ' Runs only if the sensor save succeeded. It stores txtFinalFormoola, while only
                ' txtFormula was checked for emptiness.
                If sensorSaved Then
                    DatabaseLayer.tblFormula_Insert(cmbaliasname.Text, txtFinalFormoola.Text, cmbunit.SelectedItem)
                End If
            Catch ex As Exception
                MsgBox("خطا در افزودن فرمول" & ex.Message)
            End Try

            Try
                ' Reloads every sensor of the station, including the one just saved.
                DatabaseLayer.GetSensors_Of_Staion(tblSensor, mdlConfig.stWmocode)
                For i As Integer = 0 To tblSensor.Rows.Count - 1
                    DGRD.Rows.Add()
                    DGRD.Rows(i).Cells("SenID").Value = tblSensor.Rows(i).Item("JoinSensorType_LoggerModuleID")

                    DGRD.Rows(i).Cells("SenOwner").Value = tblSensor.Rows(i).Item("LoggerModuleName")
                    ' Column 5 is used as the combo column. The alias is added as the cell's only
                    ' item before it becomes the value, so the value is always among the items.
                    Dim com As DataGridViewComboBoxCell = DGRD.Rows(i).Cells(5)
                    com.Items.Add(tblSensor.Rows(i).Item("SensorAliasName"))
                    com.Value = tblSensor.Rows(i).Item("SensorAliasName")

                    DGRD.Rows(i).Cells("SenName").Value = tblSensor.Rows(i).Item("ChannelName")
                    DGRD.Rows(i).Cells("SenType").Value = tblSensor.Rows(i).Item("SensorTypeName")
                    DGRD.Rows(i).Cells("SenValue").Value = tblSensor.Rows(i).Item("SensorValue")
                    DGRD.Rows(i).Cells("SenUnit").Value = tblSensor.Rows(i).Item("MeasurementUnit")

                    ' For "Arithmetic" channels, the formula and unit come from a second query and
                    ' replace MeasurementUnit. A missing formula row shows the formula as "-".
                    If tblSensor.Rows(i).Item("ChannelName") = "Arithmetic" Then

                        ' Refills tblSensor1 for this one join ID, and only its first row is read.
                        DatabaseLayer.usp_tblJoinSensorType_LoggerModule_SelectAll_ArithmeticFormul(tblSensor1, mdlConfig.stWmocode, tblSensor.Rows(i).Item("JoinSensorType_LoggerModuleID"))
                        DGRD.Rows(i).Cells("formula").Value = If(tblSensor1.Rows.Count > 0, tblSensor1.Rows(0).Item("Formula"), "-")
                        If tblSensor1.Rows.Count > 0 Then DGRD.Rows(i).Cells("SenUnit").Value = tblSensor1.Rows(0).Item("Unit")

                    Else
                        DGRD.Rows(i).Cells("formula").Value = "-"
                    End If

                Next
            Catch ex As Exception
                WriteLog("err2:" + ex.Message)
            End Try
            Try

                For i As Integer = 0 To tblSensor.Rows.Count - 1
                    ' Called after the whole grid is built, so row i already exists for each call.
                    AliasNameCombo(tblSensor.Rows(i).Item("SensorTypeName"), i, tblSensor.Rows(i).Item("SensorAliasName"))

                Next i
            Catch ex As Exception
                WriteLog("err3:" + ex.Message)
            End Try

            Try
                ' Emptied after use; the next click fills it again.
                tblSensor.Rows.Clear()
            Catch ex As Exception

            End Try

        Else

            'Physical

            If cmbaliasname.Text = "" Or cmbchannelName.Text = "" Then
                ' Physical sensors store no formula, so only the alias and the channel are
                ' required.
                MsgBox(GetMsgByCode_Lang("_0070", GetRegKey("Software\Lordabex\AWS\Config", "language")), vbInformation)
                Exit Sub
            End If
            ' These lookups sit outside any Try, so a database error here reaches the event's
            ' caller. The existence check reads the typed alias text.
            DatabaseLayer.GetLoggerModuleIDByModuleName(tbl, cmbModule.SelectedItem, stWmocode)
            If DatabaseLayer.ISSensorExist(cmbaliasname.Text) Then
                MsgBox(GetMsgByCode_Lang("_0071", GetRegKey("Software\Lordabex\AWS\Config", "language")), vbInformation)
                Exit Sub
            End If
            ' Built fresh on each click with untyped columns, so each value below is held as text.
            Dim tblNewSensor As New DataTable
            tblNewSensor.Clear()
            tblNewSensor.Columns.Add("ChannelName")
            tblNewSensor.Columns.Add("SensorAliasName")
            tblNewSensor.Columns.Add("SensorValue")
            tblNewSensor.Columns.Add("IsSendingAlarm")
            tblNewSensor.Columns.Add("LastValueUpdatedDateTime")
            tblNewSensor.Columns.Add("SensorTypeName")
            tblNewSensor.Columns.Add("FK_LoggerModuleID")
            Try
                tblNewSensor.Rows.Add()
                tblNewSensor.Rows(0).Item("SensorTypeName") = cmbSentype.SelectedItem
                ' Stored as a string in year/month/day order with 24-hour time, not as a Date.
                tblNewSensor.Rows(0).Item("LastValueUpdatedDateTime") = Format(Now, "yyyy/MM/dd HH:mm:ss")
                tblNewSensor.Rows(0).Item("SensorValue") = Nothing
                tblNewSensor.Rows(0).Item("SensorAliasName") = cmbaliasname.Text

                tblNewSensor.Rows(0).Item("ChannelName") = cmbchannelName.Text

                ' Joins the station code, "0" and the zero-based module index. For example,
                ' station 123 with the third module selected gives "12302". tbl plays no part in
                ' this key.
                tblNewSensor.Rows(0).Item("FK_LoggerModuleID") = stWmocode.ToString + "0" + cmbModule.SelectedIndex.ToString
                ' New physical sensors start with alarms off and a null value.
                tblNewSensor.Rows(0).Item("IsSendingAlarm") = 0
                DatabaseLayer.Save_Sensors_Of_Station(tblNewSensor)
            Catch ex As Exception
                ' After a failed save the message shows, and the grid refresh below still runs.
                MsgBox("tblSensors" & ex.Message)
            End Try

            Try
                ' The grid is emptied here, but tblSensor is not cleared in this branch before
                ' GetSensors_Of_Staion fills it.
                DGRD.Rows.Clear()
                DatabaseLayer.GetSensors_Of_Staion(tblSensor, stWmocode)
            Catch ex As Exception

            End Try
            Try
                For i As Integer = 0 To tblSensor.Rows.Count - 1
                    DGRD.Rows.Add()
                    DGRD.Rows(i).Cells("SenID").Value = tblSensor.Rows(i).Item("JoinSensorType_LoggerModuleID")

                    DGRD.Rows(i).Cells("SenOwner").Value = tblSensor.Rows(i).Item("LoggerModuleName")
                    ' Same one-item combo setup as in the virtual path, so each cell's value is
                    ' among its items.
                    Dim com As DataGridViewComboBoxCell = DGRD.Rows(i).Cells(5)
                    com.Items.Add(tblSensor.Rows(i).Item("SensorAliasName"))
                    com.Value = tblSensor.Rows(i).Item("SensorAliasName")

                    DGRD.Rows(i).Cells("SenName").Value = tblSensor.Rows(i).Item("ChannelName")
                    DGRD.Rows(i).Cells("SenType").Value = tblSensor.Rows(i).Item("SensorTypeName")
                    DGRD.Rows(i).Cells("SenValue").Value = tblSensor.Rows(i).Item("SensorValue")
                    DGRD.Rows(i).Cells("SenUnit").Value = tblSensor.Rows(i).Item("MeasurementUnit")

                    ' As in the virtual path, an Arithmetic channel takes its formula and unit
                    ' from the second query, or "-" when that query returns no row.
                    If tblSensor.Rows(i).Item("ChannelName") = "Arithmetic" Then

                        DatabaseLayer.usp_tblJoinSensorType_LoggerModule_SelectAll_ArithmeticFormul(tblSensor1, mdlConfig.stWmocode, tblSensor.Rows(i).Item("JoinSensorType_LoggerModuleID"))
                        DGRD.Rows(i).Cells("formula").Value = If(tblSensor1.Rows.Count > 0, tblSensor1.Rows(0).Item("Formula"), "-")
                        If tblSensor1.Rows.Count > 0 Then DGRD.Rows(i).Cells("SenUnit").Value = tblSensor1.Rows(0).Item("Unit")

                    Else
                        DGRD.Rows(i).Cells("formula").Value = "-"
                    End If
                Next
                ' The inner Try keeps an AliasNameCombo error from reaching the outer handler;
                ' either handler drops the error silently.
                Try
                    For i As Integer = 0 To tblSensor.Rows.Count - 1
                        AliasNameCombo(tblSensor.Rows(i).Item("SensorTypeName"), i, tblSensor.Rows(i).Item("SensorAliasName"))

                    Next i
                Catch ex As Exception
                End Try
            Catch ex As Exception

            End Try

        End If
    End Sub

End Class
