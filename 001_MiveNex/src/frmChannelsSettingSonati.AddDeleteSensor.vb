' Adds and deletes sensors on the station's channel settings form, keeping the database, the DGRD
' grid and a per-station config text file in step. Adding first checks the alias and channel name.
' It then saves one sensor row through DatabaseLayer, plus a formula row when the type is Virtual.
' Afterwards it reloads the station's sensors into tblSensor and rebuilds every grid row from
' them. Deleting removes each checked grid row by its SenID, rebuilds the grid the same way and
' rewrites the fixed-width config file; both handlers depend on stWmocode naming the current
' station. Option Compare Text makes the string equality tests here, such as the "Virtual" and
' "Arithmetic" checks, ignore case.
Option Compare Text

Partial Public Class frmChannelsSettingSonati
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Virtual sensors go through the form-level tables and also get a formula row, while any other
    ''' type is built in a fresh local table and saved without a formula.
    ''' </summary>
    Private Sub btnAddVirtual_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAddVirtual.Click
        Dim i As Integer
        Dim combo As DataGridViewComboBoxCell
        Dim sensorSaved As Boolean = False
        If cmbSentype.SelectedItem = "Virtual" Then
            Try
                ' Both fields must be non-empty; otherwise message _0070, in the language read
                ' from the registry, is shown. Exit Sub leaves the handler even from inside this
                ' Try.
                If cmbaliasname.Text = "" Or txtChanelName.Text = "" Then MsgBox(GetMsgByCode_Lang("_0070", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information) : Exit Sub
                ' Fills tbl with the selected module's row; the FK_LoggerModuleID saved below is
                ' read from its first row.
                DatabaseLayer.GetLoggerModuleIDByModuleName(tbl, cmbModule.SelectedItem, stWmocode)
                ' A duplicate alias stops here with message _0071. Any exception in these checks
                ' is swallowed, and the handler then goes on to save.
                If DatabaseLayer.ISSensorExist(cmbaliasname.Text) Then MsgBox(GetMsgByCode_Lang("_0071", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information) : Exit Sub

            Catch ex As Exception

            End Try
            ' Emptying DGRD and tblSensor first means the grid is rebuilt from scratch once the
            ' save is done.
            Try
                tblAddSensors.Rows.Clear()
                DGRD.Rows.Clear()
                tblSensor.Rows.Clear()
            Catch ex As Exception

            End Try
            Try
                tblAddSensors.Rows.Add()
                tblAddSensors.Rows(0)("ChannelName") = txtChanelName.Text
                tblAddSensors.Rows(0)("SensorAliasName") = cmbaliasname.Text
                tblAddSensors.Rows(0)("FK_LoggerModuleID") = Val(stWmocode.ToString & (cmbModule.Items.Count - CDbl(1.ToString)))
                tblAddSensors.Rows(0)("SensorValue") = 0
                tblAddSensors.Rows(0)("LastValueUpdatedDateTime") = Date.Now()
                tblAddSensors.Rows(0)("SensorTypeName") = "Virtual"
                ' This replaces the FK_LoggerModuleID set above, so the stored module ID is the
                ' one looked up in tbl, not the number built from stWmocode.
                tblAddSensors.Rows(0)("FK_LoggerModuleID") = tbl.Rows(0)("LoggerModuleID")
                tblAddSensors.Rows(0)("WMOCode") = stWmocode
                ' sensorSaved becomes True only when this call returns. A failed save shows the
                ' error and leaves it False, which blocks the formula insert below.
                DatabaseLayer.Save_Sensors_Of_Station(tblAddSensors)
                sensorSaved = True
            Catch ex As Exception
                MsgBox("tblSensors" & ex.Message)
            End Try
            Try

                tblAddSen.Rows.Clear()
                tblAddSen.Columns.Clear()
            Catch ex As Exception

            End Try

            Try
                ' The formula is keyed by the alias and stored with the text of txtFinalFormoola
                ' and the selected unit.
                If sensorSaved Then DatabaseLayer.tblFormula_Insert(cmbaliasname.Text, txtFinalFormoola.Text, cmbunit.SelectedItem)

            Catch ex As Exception
                MsgBox("خطا در افزودن فرمول" & ex.Message)
            End Try
            Try
                ' The grid gets one row per sensor row, in the order tblSensor holds them.
                DatabaseLayer.GetSensors_Of_Staion(tblSensor, stWmocode)

                For i = 0 To tblSensor.Rows.Count - 1
                    DGRD.Rows.Add()
                    DGRD.Rows(i).Cells("SenID").Value = tblSensor.Rows(i)("JoinSensorType_LoggerModuleID")
                    DGRD.Rows(i).Cells("SenOwner").Value = tblSensor.Rows(i)("LoggerModuleName")
                    ' The sixth cell must be a DataGridViewComboBoxCell, or the assignment throws
                    ' and the rest of the rebuild is skipped. Each row's list holds only its own
                    ' alias, which is also its value.
                    combo = DGRD.Rows(i).Cells(5)
                    combo.Items.Add(tblSensor.Rows(i)("SensorAliasName"))
                    combo.Value = tblSensor.Rows(i)("SensorAliasName")
                    DGRD.Rows(i).Cells("SenName").Value = tblSensor.Rows(i)("ChannelName")
                    DGRD.Rows(i).Cells("SenType").Value = tblSensor.Rows(i)("SensorTypeName")
                    DGRD.Rows(i).Cells("SenValue").Value = tblSensor.Rows(i)("SensorValue")
                    DGRD.Rows(i).Cells("SenUnit").Value = tblSensor.Rows(i)("MeasurementUnit")

                    ' Only rows whose ChannelName is Arithmetic get a formula lookup, keyed by
                    ' their JoinSensorType_LoggerModuleID.
                    If tblSensor.Rows(i)("ChannelName") = "Arithmetic" Then
                        DatabaseLayer.usp_tblJoinSensorType_LoggerModule_SelectAll_ArithmeticFormul(tblSensor1, stWmocode, tblSensor.Rows(i)("JoinSensorType_LoggerModuleID"))

                        ' Only the first formula row is shown. If none comes back, "-" is shown.
                        DGRD.Rows(i).Cells("formula").Value = If(tblSensor1.Rows.Count > 0, tblSensor1.Rows(0)("Formula"), "-")
                    Else
                        DGRD.Rows(i).Cells("formula").Value = "-"
                    End If

                Next
            Catch ex As Exception

            End Try

            Try
                ' After the rebuild tblSensor is emptied, so only the grid keeps the loaded
                ' sensors.
                tblSensor.Rows.Clear()
            Catch ex As Exception

            End Try
        Else
            ' These are the same checks as the virtual path, but with no Try, so a database error
            ' here propagates out of the handler.
            If cmbaliasname.Text = "" Or txtChanelName.Text = "" Then MsgBox(GetMsgByCode_Lang("_0070", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information) : Exit Sub
            DatabaseLayer.GetLoggerModuleIDByModuleName(tbl, cmbModule.SelectedItem, stWmocode)
            If DatabaseLayer.ISSensorExist(cmbaliasname.Text) Then MsgBox(GetMsgByCode_Lang("_0071", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information) : Exit Sub
            ' This local table hides the form-level tblAddSensors used for virtual sensors, which
            ' stays untouched. Its columns get no type, so they default to String and every value
            ' is stored as text.
            Dim tblAddSensors As New DataTable
            With tblAddSensors
                .Clear()

                .Columns.Add("ChannelName")

                .Columns.Add("SensorAliasName")
                .Columns.Add("SensorValue")
                .Columns.Add("IsSendingAlarm")
                .Columns.Add("LastValueUpdatedDateTime")
                .Columns.Add("SensorTypeName")
                .Columns.Add("FK_LoggerModuleID")
                Try
                    .Rows.Add()
                    .Rows(0)("SensorTypeName") = cmbSentype.SelectedItem
                    ' The timestamp goes in as formatted text rather than a Date.
                    .Rows(0)("LastValueUpdatedDateTime") = Format(Now, "yyyy/MM/dd HH:mm:ss")
                    .Rows(0)("SensorValue") = Nothing
                    .Rows(0)("SensorAliasName") = cmbaliasname.Text
                    .Rows(0)("ChannelName") = txtChanelName.Text
                    ' Val parses the leading digits of stWmocode's text joined to the selected
                    ' index. A code "123" with index 2 gives "1232", so 1232. With no module
                    ' selected, the index -1 gives "123-1", and Val stops at the minus sign,
                    ' giving 123.
                    .Rows(0)("FK_LoggerModuleID") = Val(stWmocode.ToString & cmbModule.SelectedIndex.ToString)
                    .Rows(0)("IsSendingAlarm") = 0

                    ' A failed save only shows the error; the grid is still cleared and reloaded
                    ' below.
                    DatabaseLayer.Save_Sensors_Of_Station(tblAddSensors)
                Catch ex As Exception
                    MsgBox("tblSensors" & ex.Message)
                End Try
                Try
                    DGRD.Rows.Clear()
                    ' If loading throws, the grid stays cleared and the loop below runs over
                    ' whatever tblSensor then holds.
                    DatabaseLayer.GetSensors_Of_Staion(tblSensor, stWmocode)

                Catch ex As Exception

                End Try
                Try
                    ' This rebuilds the grid the same way as the virtual path, with the same
                    ' Arithmetic formula lookup.
                    For i = 0 To tblSensor.Rows.Count - 1
                        DGRD.Rows.Add()
                        DGRD.Rows(i).Cells("SenID").Value = tblSensor.Rows(i)("JoinSensorType_LoggerModuleID")
                        DGRD.Rows(i).Cells("SenOwner").Value = tblSensor.Rows(i)("LoggerModuleName")
                        combo = DGRD.Rows(i).Cells(5)
                        combo.Items.Add(tblSensor.Rows(i)("SensorAliasName"))
                        combo.Value = tblSensor.Rows(i)("SensorAliasName")
                        DGRD.Rows(i).Cells("SenName").Value = tblSensor.Rows(i)("ChannelName")
                        DGRD.Rows(i).Cells("SenType").Value = tblSensor.Rows(i)("SensorTypeName")
                        DGRD.Rows(i).Cells("SenValue").Value = tblSensor.Rows(i)("SensorValue")
                        DGRD.Rows(i).Cells("SenUnit").Value = tblSensor.Rows(i)("MeasurementUnit")

                        If tblSensor.Rows(i)("ChannelName") = "Arithmetic" Then
                            DatabaseLayer.usp_tblJoinSensorType_LoggerModule_SelectAll_ArithmeticFormul(tblSensor1, stWmocode, tblSensor.Rows(i)("JoinSensorType_LoggerModuleID"))

                            DGRD.Rows(i).Cells("formula").Value = If(tblSensor1.Rows.Count > 0, tblSensor1.Rows(0)("Formula"), "-")
                        Else
                            DGRD.Rows(i).Cells("formula").Value = "-"
                        End If

                    Next
                    Try
                        ' The local table holds one row, so this runs once, with row index 0 and
                        ' the new sensor's type and alias.
                        For l = 0 To tblAddSensors.Rows.Count - 1

                            AliasNameComboAndOthers(tblAddSensors.Rows(l)("SensorTypeName"), l, tblAddSensors.Rows(l)("SensorAliasName"))
                        Next
                    Catch ex As Exception

                    End Try


                Catch ex As Exception

                End Try
            End With
        End If
    End Sub

    ''' <summary>
    ''' Each checked row is deleted by its SenID. The grid is then rebuilt from the database and the
    ''' station's config file is rewritten.
    ''' </summary>
    Private Sub btnSensorDel_Click(sender As Object, e As EventArgs) Handles btnSensorDel.Click
        Dim i As Integer
        Dim combo As DataGridViewComboBoxCell
        Try
            ' One Try wraps the whole loop, so an exception on any row stops the remaining
            ' deletions. A row whose SSelect is empty does not compare equal to True and is
            ' skipped.
            For i = 0 To DGRD.Rows.Count - 1
                If DGRD.Rows(i).Cells("SSelect").Value = True Then
                    DatabaseLayer.DeleteFromtbltblJoinSensorType_LoggerModule(DGRD.Rows(i).Cells("SenID").Value)
                End If
            Next
        Catch ex As Exception

        End Try
        Try
            DGRD.Rows.Clear()
        Catch ex As Exception

        End Try
        Try

            ' Unlike the add handler, this rebuild sets the formula cell to "-" for every row,
            ' with no Arithmetic lookup.
            DatabaseLayer.GetSensors_Of_Staion(tblSensor, stWmocode)
            For i = 0 To tblSensor.Rows.Count - 1
                DGRD.Rows.Add()
                DGRD.Rows(i).Cells("SenID").Value = tblSensor.Rows(i)("JoinSensorType_LoggerModuleID")
                DGRD.Rows(i).Cells("SenOwner").Value = tblSensor.Rows(i)("LoggerModuleName")
                combo = DGRD.Rows(i).Cells(5)
                combo.Items.Add(tblSensor.Rows(i)("SensorAliasName"))
                combo.Value = tblSensor.Rows(i)("SensorAliasName")
                DGRD.Rows(i).Cells("SenName").Value = tblSensor.Rows(i)("ChannelName")
                DGRD.Rows(i).Cells("SenType").Value = tblSensor.Rows(i)("SensorTypeName")
                DGRD.Rows(i).Cells("SenValue").Value = tblSensor.Rows(i)("SensorValue")
                DGRD.Rows(i).Cells("SenUnit").Value = tblSensor.Rows(i)("MeasurementUnit")
                DGRD.Rows(i).Cells("formula").Value = "-"
            Next


            ' AliasNameCombo runs only after every grid row exists, getting each sensor's type,
            ' row index and alias.
            For j = 0 To tblSensor.Rows.Count - 1
                AliasNameCombo(tblSensor.Rows(j)("SensorTypeName"), j, tblSensor.Rows(j)("SensorAliasName"))
            Next
        Catch ex As Exception

        End Try

        Try
            ' Fills dgdSensors with the station's config rows that the file below is written from.
            DatabaseLayer.usp_GetSensorsOfStation_config(dgdSensors, stWmocode)
            '----------------------------------------------- Saving Configs in file
            Dim F As New System.IO.FileStream(GetRegKey("Software\Lordabex\AWS\Config", "LoggingPath") & "ConfigSensors_" & stWmocode & ".txt", IO.FileMode.Create, IO.FileAccess.Write, IO.FileShare.ReadWrite)
            Dim W As New System.IO.StreamWriter(F)
            Try
                ' Every field is padded to 30 characters, so "WMOCode" (7) gets 23 spaces. LSet cuts
                ' a longer channel or alias name to 30. Any other value longer than 30 makes Space
                ' throw, which stops the file at that row.
                W.WriteLine("WMOCode" & Space(30 - "WMOCode".Length) & "FK_LoggerModuleID" & Space(30 - "FK_LoggerModuleID".Length) & "ChannelName" & Space(30 - "ChannelName".Length) & "LastValueUpdatedDateTime" & Space(30 - "LastValueUpdatedDateTime".Length) & "SensorAliasName" & Space(30 - "SensorAliasName".Length) & "SensorLocalMinValue" & Space(30 - "SensorLocalMinValue".Length) & "SensorLocalMaxValue" & Space(30 - "SensorLocalMaxValue".Length) & "MeasurementUnit" & Space(30 - "MeasurementUnit".Length) & "FK_SensorTypeID" & Space(30 - "FK_SensorTypeID".Length) & "ValueQuality" & Space(30 - "ValueQuality".Length) & "IsSendingAlarm" & Space(30 - "IsSendingAlarm".Length) & "JoinSensorType_LoggerModuleID" & Space(30 - "JoinSensorType_LoggerModuleID".Length) & "SensorValue" & Space(30 - "SensorValue".Length))
                ' The values under the SensorLocalMinValue and SensorLocalMaxValue headings come
                ' from the MonthlySensorMin and MonthlySensorMax columns.
                For i = 0 To dgdSensors.Rows.Count - 1
                    W.WriteLine(stWmocode & Space(30 - stWmocode.ToString.Length) & dgdSensors.Rows(i)("FK_LoggerModuleID") & Space(30 - dgdSensors.Rows(i)("FK_LoggerModuleID").ToString.Length) & LSet(dgdSensors.Rows(i)("ChannelName").ToString, 30) & dgdSensors.Rows(i)("LastValueUpdatedDateTime").ToString & Space(30 - dgdSensors.Rows(i)("LastValueUpdatedDateTime").ToString.Length) & LSet(dgdSensors.Rows(i)("SensorAliasName").ToString, 30) & dgdSensors.Rows(i)("MonthlySensorMin").ToString & Space(30 - dgdSensors.Rows(i)("MonthlySensorMin").ToString.Length) & dgdSensors.Rows(i)("MonthlySensorMax").ToString & Space(30 - dgdSensors.Rows(i)("MonthlySensorMax").ToString.Length) & dgdSensors.Rows(i)("MeasurementUnit").ToString & Space(30 - dgdSensors.Rows(i)("MeasurementUnit").ToString.Length) & dgdSensors.Rows(i)("FK_SensorTypeID").ToString & Space(30 - dgdSensors.Rows(i)("FK_SensorTypeID").ToString.Length) & dgdSensors.Rows(i)("ValueQuality").ToString & Space(30 - dgdSensors.Rows(i)("ValueQuality").ToString.Length) & dgdSensors.Rows(i)("IsSendingAlarm").ToString & Space(30 - dgdSensors.Rows(i)("IsSendingAlarm").ToString.Length) & dgdSensors.Rows(i)("JoinSensorType_LoggerModuleID").ToString & Space(30 - dgdSensors.Rows(i)("JoinSensorType_LoggerModuleID").ToString.Length) & dgdSensors.Rows(i)("SensorValue").ToString & Space(30 - dgdSensors.Rows(i)("SensorValue").ToString.Length))
                Next
                ' Close also closes the underlying stream. The Finally disposes both again, which
                ' has no further effect after a normal run. When a row throws, that Dispose is
                ' what flushes the rows already buffered.
                W.Flush()
                W.Close()
                F.Dispose()
            Catch ex As Exception

            Finally
                W.Dispose()
                F.Dispose()
            End Try
            '----------------------------------------------- Saving Configs in file

        Catch ex As Exception

        End Try
    End Sub

End Class
