' Saves sensor edits from the grid DGRD, prepares and evaluates a formula, and rewrites a
' per-station text file of sensor settings. The sensor update handler saves each ticked row and
' its formula, rebuilds the grid from tblSensor, and then writes the file. The save handler stores
' alias and type for every row, reloads the module list, writes the file and closes the form. Both
' handlers write the same fixed-width layout to a file named ConfigSensors_ plus stWmocode, but
' they read the folder from different registry keys. The grid, tblSensor, tblSensor1, dgdSensors,
' stWmocode and formool are class members shared between these handlers.
Option Compare Text

Imports System.IO

Partial Public Class frmChannelsSettingEXT
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves the ticked grid rows one at a time, then reloads the grid and rewrites the sensor
    ''' config file. Every step after the channel combo is disabled runs inside a handler that
    ''' swallows exceptions, so the combo is enabled again at the end even when a step fails.
    ''' </summary>
    Private Sub btnSensorUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSensorUpdate.Click
        ' Set before any work is done, so it stays True even if nothing ends up saved.
        flagchange = True
        cmbchannelName.Enabled = False


        Try
            For j As Integer = 0 To DGRD.Rows.Count - 1
                ' Only rows whose SSelect check box is ticked are saved. Unticked rows are not
                ' sent to the database, and the reload below replaces whatever was typed in them.
                If DGRD.Rows(j).Cells("SSelect").Value = True Then
                    ' A new one-row table is built for each ticked row. It holds the row's ID,
                    ' owner, alias and value, and is stamped with the current local time as the
                    ' update time.
                    Dim tblJoinSensorType_LoggerModule As New DataTable
                    tblJoinSensorType_LoggerModule.Columns.Add("JoinSensorType_LoggerModuleID")
                    tblJoinSensorType_LoggerModule.Columns.Add("SensorAliasName")
                    tblJoinSensorType_LoggerModule.Columns.Add("LoggerModuleName")
                    tblJoinSensorType_LoggerModule.Columns.Add("SensorValue")
                    tblJoinSensorType_LoggerModule.Columns.Add("LastValueUpdatedDateTime")
                    tblJoinSensorType_LoggerModule.Rows.Add()
                    tblJoinSensorType_LoggerModule.Rows(0)("JoinSensorType_LoggerModuleID") = DGRD.Rows(j).Cells("SenID").Value.ToString
                    tblJoinSensorType_LoggerModule.Rows(0)("LoggerModuleName") = DGRD.Rows(j).Cells("SenOwner").Value
                    tblJoinSensorType_LoggerModule.Rows(0)("SensorAliasName") = DGRD.Rows(j).Cells("AliasName").Value
                    tblJoinSensorType_LoggerModule.Rows(0)("SensorValue") = DGRD.Rows(j).Cells("SenValue").Value
                    tblJoinSensorType_LoggerModule.Rows(0)("LastValueUpdatedDateTime") = Date.Now

                    ' The update returns a status. Any nonzero value shows a warning in the
                    ' language read from the registry, and the loop still goes on to the next row.
                    If DatabaseLayer.updatetblJoinSensorType_LoggerModule(tblJoinSensorType_LoggerModule, DGRD.Rows(j).Cells("SenID").Value) <> 0 Then MsgBox(GetMsgByCode_Lang("_0174", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Exclamation)

                    Try
                        ' This call has its own handler, so a formula failure shows a message and
                        ' the loop goes on, as after a failed update above. An exception in the
                        ' update above ends the loop for all later rows.
                        DatabaseLayer.tblFormula_Update(DGRD.Rows(j).Cells("SenID").Value,
                                                     DGRD.Rows(j).Cells("formula").Value,
                                                     DGRD.Rows(j).Cells("SenUnit").Value)
                    Catch ex As Exception
                        ' The fixed text and the exception message are joined with no separator
                        ' between them.
                        MsgBox("خطا در ویرایش فرمول" & ex.Message)
                    End Try

                End If
            Next
        Catch ex As Exception

        End Try
        Try
            ' The refill below adds rows and then addresses them by the loop index, which only
            ' lines up when the grid starts empty.
            DGRD.Rows.Clear()
        Catch ex As Exception

        End Try
        Try
            DatabaseLayer.usp_GetSensorsOfStation_ByMainExt(tblSensor, stWmocode, True)
            For j As Integer = 0 To tblSensor.Rows.Count - 1
                DGRD.Rows.Add()
                DGRD.Rows(j).Cells("SenID").Value = tblSensor.Rows(j)("JoinSensorType_LoggerModuleID")
                DGRD.Rows(j).Cells("SenOwner").Value = tblSensor.Rows(j)("LoggerModuleName")
                ' Column index 5 is cast to a combo cell, so that column must be a combo box
                ' column; otherwise the cast throws and the rest of the refill is skipped.
                Dim Cell As DataGridViewComboBoxCell = DGRD.Rows(j).Cells(5)
                ' The alias is added to the cell's list before it is set as the value, because a
                ' combo cell whose value is not among its items raises a data error when shown.
                Cell.Items.Add(tblSensor.Rows(j)("SensorAliasName"))

                Cell.Value = tblSensor.Rows(j)("SensorAliasName")
                DGRD.Rows(j).Cells("SenName").Value = tblSensor.Rows(j)("ChannelName")
                DGRD.Rows(j).Cells("SenType").Value = tblSensor.Rows(j)("SensorTypeName")
                DGRD.Rows(j).Cells("SenValue").Value = tblSensor.Rows(j)("SensorValue")
                DGRD.Rows(j).Cells("SenUnit").Value = tblSensor.Rows(j)("MeasurementUnit")


                ' Option Compare Text makes this match case-insensitive. Arithmetic channels take
                ' their formula and unit from a second query, and that unit replaces the one set
                ' just above. If that query returns no row, the formula shows "-".
                If tblSensor.Rows(j)("ChannelName") = "Arithmetic" Then
                    DatabaseLayer.usp_tblJoinSensorType_LoggerModule_SelectAll_ArithmeticFormul(tblSensor1, stWmocode, tblSensor.Rows(j)("JoinSensorType_LoggerModuleID"))
                    ' If() evaluates only the chosen branch, so Rows(0) is not read when the query
                    ' returned nothing.
                    DGRD.Rows(j).Cells("formula").Value = If(tblSensor1.Rows.Count > 0, tblSensor1.Rows(0)("Formula"), "-")
                    If tblSensor1.Rows.Count > 0 Then DGRD.Rows(j).Cells("SenUnit").Value = tblSensor1.Rows(0)("Unit")
                Else
                    ' If such a row is ticked and saved later, this "-" is the formula passed to
                    ' tblFormula_Update.
                    DGRD.Rows(j).Cells("formula").Value = "-"


                End If
            Next
            ' AliasNameCombo runs only after every row exists, and inside its own handler. A
            ' failure there stops the remaining rows but the config file is still written. A
            ' failure in the refill above skips this loop entirely.
            Try
                For j As Integer = 0 To tblSensor.Rows.Count - 1
                    ' Passes the sensor type, the row index and the stored alias. The index
                    ' matches the grid row because the grid was refilled in tblSensor order.
                    AliasNameCombo(tblSensor.Rows(j)("SensorTypeName").ToString, j, tblSensor.Rows(j)("SensorAliasName").ToString)
                Next
            Catch ex As Exception

            End Try
        Catch ex As Exception

        End Try

        Try
            DatabaseLayer.usp_GetSensorsOfStation_config(dgdSensors, stWmocode)
            ' FileMode.Create overwrites any earlier file for this station, and
            ' FileShare.ReadWrite lets other processes open the file while it is written. The
            ' folder comes from the Config\Ext key and is joined by plain concatenation, so the
            ' stored path must end with a separator.
            Dim stream As New FileStream(GetRegKey("Software\Lordabex\AWS\Config\Ext", "LoggingPath") & "ConfigSensors_" & stWmocode & ".txt", FileMode.Create, FileAccess.Write, FileShare.ReadWrite)
            Dim writer As New StreamWriter(stream)
            Try
                ' Each heading is padded to 30 characters. "WMOCode" has 7, so 23 spaces follow
                ' and the next heading starts at column 31. "JoinSensorType_LoggerModuleID" has 29
                ' and gets one space.
                writer.WriteLine("WMOCode" & Space(30 - "WMOCode".Length) & "FK_LoggerModuleID" & Space(30 - "FK_LoggerModuleID".Length) & "ChannelName" & Space(30 - "ChannelName".Length) & "LastValueUpdatedDateTime" & Space(30 - "LastValueUpdatedDateTime".Length) & "SensorAliasName" & Space(30 - "SensorAliasName".Length) & "SensorLocalMinValue" & Space(30 - "SensorLocalMinValue".Length) & "SensorLocalMaxValue" & Space(30 - "SensorLocalMaxValue".Length) & "MeasurementUnit" & Space(30 - "MeasurementUnit".Length) & "FK_SensorTypeID" & Space(30 - "FK_SensorTypeID".Length) & "ValueQuality" & Space(30 - "ValueQuality".Length) & "IsSendingAlarm" & Space(30 - "IsSendingAlarm".Length) & "JoinSensorType_LoggerModuleID" & Space(30 - "JoinSensorType_LoggerModuleID".Length) & "SensorValue" & Space(30 - "SensorValue".Length))
                Try


                    For k As Integer = 0 To dgdSensors.Rows.Count - 1
                        ' Each field is padded to 30 characters, and LSet cuts a longer channel
                        ' or alias name to 30. Any other value longer than 30 makes Space get a
                        ' negative length and throw. The exception is swallowed, so
                        ' the rows after it are never written. The min and max columns are headed
                        ' SensorLocalMinValue and SensorLocalMaxValue but are filled from
                        ' MonthlySensorMin and MonthlySensorMax.
                        writer.WriteLine((stWmocode & Space(30 - stWmocode.ToString.Length)) & dgdSensors.Rows(k)("FK_LoggerModuleID") & Space(30 - dgdSensors.Rows(k)("FK_LoggerModuleID").ToString.Length) & LSet(dgdSensors.Rows(k)("ChannelName").ToString, 30) & dgdSensors.Rows(k)("LastValueUpdatedDateTime").ToString & Space(30 - dgdSensors.Rows(k)("LastValueUpdatedDateTime").ToString.Length) & LSet(dgdSensors.Rows(k)("SensorAliasName").ToString, 30) & dgdSensors.Rows(k)("MonthlySensorMin").ToString & Space(30 - dgdSensors.Rows(k)("MonthlySensorMin").ToString.Length) & dgdSensors.Rows(k)("MonthlySensorMax").ToString & Space(30 - dgdSensors.Rows(k)("MonthlySensorMax").ToString.Length) & dgdSensors.Rows(k)("MeasurementUnit").ToString & Space(30 - dgdSensors.Rows(k)("MeasurementUnit").ToString.Length) & dgdSensors.Rows(k)("FK_SensorTypeID").ToString & Space(30 - dgdSensors.Rows(k)("FK_SensorTypeID").ToString.Length) & dgdSensors.Rows(k)("ValueQuality").ToString & Space(30 - dgdSensors.Rows(k)("ValueQuality").ToString.Length) & dgdSensors.Rows(k)("IsSendingAlarm").ToString & Space(30 - dgdSensors.Rows(k)("IsSendingAlarm").ToString.Length) & dgdSensors.Rows(k)("JoinSensorType_LoggerModuleID").ToString & Space(30 - dgdSensors.Rows(k)("JoinSensorType_LoggerModuleID").ToString.Length) & dgdSensors.Rows(k)("SensorValue").ToString & Space(30 - dgdSensors.Rows(k)("SensorValue").ToString.Length))
                    Next
                    ' Closing the writer also closes the underlying stream.
                    writer.Flush()
                    writer.Close()
                    stream.Dispose()
                Catch ex As Exception

                Finally
                    ' Runs whether or not a row threw, so the file handle is released. Closing or
                    ' disposing again after the try body has already done so has no effect.
                    writer.Close()
                    stream.Dispose()
                End Try
            Catch ex As Exception

            End Try
        Catch ex As Exception

        End Try


        cmbchannelName.Enabled = True

    End Sub

    ''' <summary>
    ''' Handles btnIitielize. When the box holds the long underscore line, only the text before its
    ''' first occurrence is used, with line breaks removed. The result of Initialized_P is stored in
    ''' formool and then passed to Initialized_DB.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIitielize.Click
        Dim formulaText As String
        formulaText = Me.txtFormula.Text
        If formulaText.Contains("_________________________________________________________________________________________") Then
            Dim substrings() As String = Split(formulaText, "_________________________________________________________________________________________")
            formool = Replace(substrings(0), vbCrLf, "")
            formool = Initialized_P(formool)
            Initialized_DB(formool)
        Else
            ' Without the underscore line, the whole box goes on, including line breaks and any "
            ' = " text appended by btnEvaluate_Click.
            formool = Initialized_P(txtFormula.Text)
            Initialized_DB(formool)
        End If

    End Sub
    ''' <summary>
    ''' Appends "   = " and the result to the formula box, so each click adds another result instead
    ''' of replacing the last one. The value evaluated is the member initilize, not the text in the
    ''' box.
    ''' </summary>
    Private Sub btnEvaluate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEvaluate.Click
        Dim calc As mcCalc
        calc = New mcCalc()
        txtFormula.Text = txtFormula.Text & "   = " & calc.evaluate(initilize)

    End Sub

    ''' <summary>
    ''' Saves alias and sensor type for every grid row, ticked or not. It then reloads the sensors,
    ''' updates the module list, rewrites the config file and closes the form.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim tblJoinSensorType_LoggerModule As New DataTable

        tblJoinSensorType_LoggerModule.Columns.Add("JoinSensorType_LoggerModuleID")
        tblJoinSensorType_LoggerModule.Columns.Add("SensorAliasName")
        tblJoinSensorType_LoggerModule.Columns.Add("SensorTypeName")

        Dim i As Long = 0
        For i = 0 To DGRD.Rows.Count - 1
            tblJoinSensorType_LoggerModule.Rows.Add()
            With tblJoinSensorType_LoggerModule

                .Rows(i)("JoinSensorType_LoggerModuleID") = DGRD.Rows(i).Cells("SenID").Value
                ' This is the same column index 5 that btnSensorUpdate_Click fills as the alias
                ' combo.
                Dim Cell As DataGridViewComboBoxCell = DGRD.Rows(i).Cells(5)
                ' A row whose alias is not picked yet (as after a scan) is saved with an empty alias.
                .Rows(i)("SensorAliasName") = Convert.ToString(Cell.Value)

                .Rows(i)("SensorTypeName") = DGRD.Rows(i).Cells("SenType").Value

            End With

        Next
        ' This call runs outside any handler, so an exception here leaves the method before the
        ' reload, the file write and the form close.
        DatabaseLayer.Update_Sensors_Definition(tblJoinSensorType_LoggerModule)

        Try
            DatabaseLayer.usp_GetSensorsOfStation_ByMainExt(tblSensor, stWmocode, True)
            ' Only the first sensor's module name is checked. With no sensors, Rows(0) throws and
            ' the module list is left unchanged.
            If Not cmbModule.Items.Contains(tblSensor.Rows(0)("LoggerModuleName")) Then
                cmbModule.Items.Add(tblSensor.Rows(0)("LoggerModuleName"))
            End If
            ' Add appends at the end of the list, so index 0 selects the first item. That is the
            ' newly added name only when the list was empty.
            cmbModule.SelectedIndex = 0
        Catch ex As Exception

        End Try
        Try
            DatabaseLayer.usp_GetSensorsOfStation_config(dgdSensors, stWmocode)
            ' The file name matches the one in btnSensorUpdate_Click, but the folder comes from
            ' the Config key rather than Config\Ext, so the two buttons can write to different
            ' places.
            Dim stream As New FileStream(GetRegKey("Software\Lordabex\AWS\Config", "LoggingPath") & "ConfigSensors_" & stWmocode & ".txt", FileMode.Create, FileAccess.Write, FileShare.ReadWrite)
            Dim writer As New StreamWriter(stream)
            Try
                writer.WriteLine("WMOCode" & Space(30 - "WMOCode".Length) & "FK_LoggerModuleID" & Space(30 - "FK_LoggerModuleID".Length) & "ChannelName" & Space(30 - "ChannelName".Length) & "LastValueUpdatedDateTime" & Space(30 - "LastValueUpdatedDateTime".Length) & "SensorAliasName" & Space(30 - "SensorAliasName".Length) & "SensorLocalMinValue" & Space(30 - "SensorLocalMinValue".Length) & "SensorLocalMaxValue" & Space(30 - "SensorLocalMaxValue".Length) & "MeasurementUnit" & Space(30 - "MeasurementUnit".Length) & "FK_SensorTypeID" & Space(30 - "FK_SensorTypeID".Length) & "ValueQuality" & Space(30 - "ValueQuality".Length) & "IsSendingAlarm" & Space(30 - "IsSendingAlarm".Length) & "JoinSensorType_LoggerModuleID" & Space(30 - "JoinSensorType_LoggerModuleID".Length) & "SensorValue" & Space(30 - "SensorValue".Length))
                Try


                    ' Same 30-character layout as in btnSensorUpdate_Click, so a change to the
                    ' columns has to be made in both places.
                    For j As Integer = 0 To dgdSensors.Rows.Count - 1
                        ' Same 30-character layout as the header. Channel and alias names are cut
                        ' to 30. Any other value over 30 characters throws, and the rest of the
                        ' file is not written.
                        writer.WriteLine((stWmocode & Space(30 - stWmocode.ToString.Length)) & dgdSensors.Rows(j)("FK_LoggerModuleID") & Space(30 - dgdSensors.Rows(j)("FK_LoggerModuleID").ToString.Length) & LSet(dgdSensors.Rows(j)("ChannelName").ToString, 30) & dgdSensors.Rows(j)("LastValueUpdatedDateTime").ToString & Space(30 - dgdSensors.Rows(j)("LastValueUpdatedDateTime").ToString.Length) & LSet(dgdSensors.Rows(j)("SensorAliasName").ToString, 30) & dgdSensors.Rows(j)("MonthlySensorMin").ToString & Space(30 - dgdSensors.Rows(j)("MonthlySensorMin").ToString.Length) & dgdSensors.Rows(j)("MonthlySensorMax").ToString & Space(30 - dgdSensors.Rows(j)("MonthlySensorMax").ToString.Length) & dgdSensors.Rows(j)("MeasurementUnit").ToString & Space(30 - dgdSensors.Rows(j)("MeasurementUnit").ToString.Length) & dgdSensors.Rows(j)("FK_SensorTypeID").ToString & Space(30 - dgdSensors.Rows(j)("FK_SensorTypeID").ToString.Length) & dgdSensors.Rows(j)("ValueQuality").ToString & Space(30 - dgdSensors.Rows(j)("ValueQuality").ToString.Length) & dgdSensors.Rows(j)("IsSendingAlarm").ToString & Space(30 - dgdSensors.Rows(j)("IsSendingAlarm").ToString.Length) & dgdSensors.Rows(j)("JoinSensorType_LoggerModuleID").ToString & Space(30 - dgdSensors.Rows(j)("JoinSensorType_LoggerModuleID").ToString.Length) & dgdSensors.Rows(j)("SensorValue").ToString & Space(30 - dgdSensors.Rows(j)("SensorValue").ToString.Length))
                    Next
                    writer.Flush()
                    writer.Close()
                    stream.Dispose()
                Catch ex As Exception

                Finally
                    writer.Close()
                    stream.Dispose()
                End Try
            Catch ex As Exception

            End Try
        Catch ex As Exception

        End Try


        ' Reached even if the reload or the file write failed, because those errors are swallowed.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Clears the formula box and opens frmFormula. Show does not wait for the form, so this
    ''' handler returns at once.
    ''' </summary>
    Private Sub btnAddformula_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddformula.Click
        txtFormula.Text = ""
        frmFormula.Show()
    End Sub

End Class
