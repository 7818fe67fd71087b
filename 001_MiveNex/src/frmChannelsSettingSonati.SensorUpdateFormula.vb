' Event handlers for a sensor channel settings form. They save edited sensor rows and formulas to
' the database, reload the grid DGRD from the station's sensor table tblSensor, and rewrite a
' fixed-width sensor config text file named after stWmocode. The order matters: database updates
' come first, then the reload, then the file is built from dgdSensors, so the file reflects what
' was just saved. The formula buttons work on txtFormula and store the prepared formula in
' formool.
Option Compare Text

Partial Public Class frmChannelsSettingSonati
    Inherits System.Windows.Forms.Form

#Region "Update Sensors "
    ''' <summary>
    ''' Saves only rows whose SSelect box is ticked, then rebuilds the grid and rewrites the config
    ''' file. txtChanelName is disabled for the duration.
    ''' </summary>
    Private Sub btnSensorUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSensorUpdate.Click
        txtChanelName.Enabled = False
        Try
            ' The outer Try swallows everything, so an exception on one selected row skips all
            ' later rows with no message, and the reload still runs.
            For n As Integer = 0 To DGRD.Rows.Count - 1
                If DGRD.Rows(n).Cells("SSelect").Value = True Then
                    ' A fresh one-row table is built per selected row, so each database call gets
                    ' exactly that sensor, stamped with the current time.
                    Dim dTableSensors As New DataTable
                    dTableSensors.Columns.Add("JoinSensorType_LoggerModuleID")
                    dTableSensors.Columns.Add("SensorAliasName")
                    dTableSensors.Columns.Add("LoggerModuleName")
                    dTableSensors.Columns.Add("SensorValue")
                    dTableSensors.Columns.Add("LastValueUpdatedDateTime")

                    dTableSensors.Rows.Add()
                    dTableSensors.Rows(0)("JoinSensorType_LoggerModuleID") = DGRD.Rows(n).Cells("SenID").Value.ToString
                    dTableSensors.Rows(0)("LoggerModuleName") = DGRD.Rows(n).Cells("SenOwner").Value
                    dTableSensors.Rows(0)("SensorAliasName") = DGRD.Rows(n).Cells("AliasName").Value
                    dTableSensors.Rows(0)("SensorValue") = DGRD.Rows(n).Cells("SenValue").Value
                    dTableSensors.Rows(0)("LastValueUpdatedDateTime") = Date.Now
                    ' A nonzero return counts as failure and shows message _0174 in the language
                    ' stored in the registry. The formula update below still runs either way.
                    If DatabaseLayer.updatetblJoinSensorType_LoggerModule(dTableSensors, DGRD.Rows(n).Cells("SenID").Value) <> 0 Then MsgBox(GetMsgByCode_Lang("_0174", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Exclamation)
                    Try
                        ' cmbunit.SelectedItem is read once per row, but it is the same selection
                        ' for every row, so all selected rows receive that one unit.
                        DatabaseLayer.tblFormula_Update(DGRD.Rows(n).Cells("SenID").Value, DGRD.Rows(n).Cells("formula").Value, cmbunit.SelectedItem)

                    Catch ex As Exception
                        ' Formula failures are reported per row and do not stop the loop, unlike
                        ' failures in the sensor update above.
                        MsgBox("خطا در ویرایش فرمول" + ex.Message)
                    End Try

                End If
            Next
        Catch ex As Exception
        End Try

        Try
            ' Clearing first keeps grid row i aligned with tblSensor row i in the reload loop.
            DGRD.Rows.Clear()
        Catch ex As Exception

        End Try

        Try
            DatabaseLayer.GetSensors_Of_Staion(tblSensor, stWmocode)
            For i As Integer = 0 To tblSensor.Rows.Count - 1
                DGRD.Rows.Add()
                DGRD.Rows(i).Cells("SenID").Value = tblSensor.Rows(i).Item("JoinSensorType_LoggerModuleID")
                DGRD.Rows(i).Cells("SenOwner").Value = tblSensor.Rows(i).Item("LoggerModuleName")
                ' Column 5 is used as a combo cell. Here it gets only the current alias as its
                ' single item, and that item is selected.
                Dim celn As DataGridViewComboBoxCell = CType(DGRD.Rows(i).Cells(5), DataGridViewComboBoxCell)
                celn.Items.Add(tblSensor.Rows(i).Item("SensorAliasName"))
                celn.Value = tblSensor.Rows(i).Item("SensorAliasName")
                DGRD.Rows(i).Cells("SenName").Value = tblSensor.Rows(i).Item("ChannelName")
                DGRD.Rows(i).Cells("SenType").Value = tblSensor.Rows(i).Item("SensorTypeName")
                DGRD.Rows(i).Cells("SenValue").Value = tblSensor.Rows(i).Item("SensorValue")
                DGRD.Rows(i).Cells("SenUnit").Value = tblSensor.Rows(i).Item("MeasurementUnit")
                ' The formula column is reset to the placeholder "-" rather than loaded from the
                ' database.
                DGRD.Rows(i).Cells("formula").Value = "-"
            Next
        Catch ex As Exception
        End Try
        Try
            ' This is the first statement of its Try, so the name box is re-enabled even when the
            ' steps above failed.
            txtChanelName.Enabled = True
            For j As Integer = 0 To tblSensor.Rows.Count - 1
                ' Called once per reloaded row with the sensor type, the row index and the alias,
                ' so indexes must match the grid rows just added.
                AliasNameCombo(tblSensor.Rows(j).Item("SensorTypeName"), j, tblSensor.Rows(j).Item("SensorAliasName"))
            Next
        Catch ex As Exception
        End Try
        Try
            ' dgdSensors is read below as a table. Its rows become the file's data lines.
            DatabaseLayer.usp_GetSensorsOfStation_config(dgdSensors, stWmocode)
            ' FileMode.Create truncates any existing file, so each save writes the whole file
            ' afresh. FileShare.ReadWrite lets other readers keep it open meanwhile.
            Dim sConfSensor As New IO.FileStream(GetRegKey("Software\Lordabex\AWS\Config", "LoggingPath") & "ConfigSensors_" & stWmocode & ".txt", IO.FileMode.Create, IO.FileAccess.Write, IO.FileShare.ReadWrite)
            Dim swConfSensor As New IO.StreamWriter(sConfSensor)
            Try

                ' Every field is padded with spaces to a fixed width of 30 characters, e.g.
                ' "WMOCode" (7 chars) plus 23 spaces. LSet cuts a longer channel or alias name to
                ' 30. Any other field longer than 30 makes Space throw, which ends the file at
                ' that point.
                swConfSensor.WriteLine("WMOCode".ToString & Space(30 - "WMOCode".Length) & "FK_LoggerModuleID".ToString & Space(30 - "FK_LoggerModuleID".Length) & "ChannelName".ToString & Space(30 - "ChannelName".Length) & "LastValueUpdatedDateTime".ToString & Space(30 - "LastValueUpdatedDateTime".Length) & "SensorAliasName".ToString & Space(30 - "SensorAliasName".Length) & "SensorLocalMinValue".ToString & Space(30 - "SensorLocalMinValue".Length) & "SensorLocalMaxValue".ToString & Space(30 - "SensorLocalMaxValue".Length) & "MeasurementUnit".ToString & Space(30 - "MeasurementUnit".Length) & "FK_SensorTypeID".ToString & Space(30 - "FK_SensorTypeID".Length) & "ValueQuality".ToString & Space(30 - "ValueQuality".Length) & "IsSendingAlarm".ToString & Space(30 - "IsSendingAlarm".Length) & "JoinSensorType_LoggerModuleID".ToString & Space(30 - "JoinSensorType_LoggerModuleID".Length) & "SensorValue".ToString & Space(30 - "SensorValue".Length))
                Try

                    For i As Integer = 0 To dgdSensors.Rows.Count - 1

                        ' Thirteen 30-character fields per line, matching the header. For example,
                        ' station code "12345" becomes "12345" plus 25 spaces, and a line where
                        ' every value fits is 390 characters. The header's SensorLocalMin/MaxValue
                        ' columns are filled from MonthlySensorMin and MonthlySensorMax.
                        swConfSensor.WriteLine((stWmocode.ToString & Space(30 - stWmocode.ToString.Length) & dgdSensors.Rows(i).Item("FK_LoggerModuleID") & Space(30 - dgdSensors.Rows(i).Item("FK_LoggerModuleID").ToString.Length)) & LSet(dgdSensors.Rows(i).Item("ChannelName").ToString, 30) & dgdSensors.Rows(i).Item("LastValueUpdatedDateTime").ToString & Space(30 - dgdSensors.Rows(i).Item("LastValueUpdatedDateTime").ToString.Length) & LSet(dgdSensors.Rows(i).Item("SensorAliasName").ToString, 30) & dgdSensors.Rows(i).Item("MonthlySensorMin").ToString & Space(30 - dgdSensors.Rows(i).Item("MonthlySensorMin").ToString.Length) & dgdSensors.Rows(i).Item("MonthlySensorMax").ToString & Space(30 - dgdSensors.Rows(i).Item("MonthlySensorMax").ToString.Length) & dgdSensors.Rows(i).Item("MeasurementUnit").ToString & Space(30 - dgdSensors.Rows(i).Item("MeasurementUnit").ToString.Length) & dgdSensors.Rows(i).Item("FK_SensorTypeID").ToString & Space(30 - dgdSensors.Rows(i).Item("FK_SensorTypeID").ToString.Length) & dgdSensors.Rows(i).Item("ValueQuality").ToString & Space(30 - dgdSensors.Rows(i).Item("ValueQuality").ToString.Length) & dgdSensors.Rows(i).Item("IsSendingAlarm").ToString & Space(30 - dgdSensors.Rows(i).Item("IsSendingAlarm").ToString.Length) & dgdSensors.Rows(i).Item("JoinSensorType_LoggerModuleID").ToString & Space(30 - dgdSensors.Rows(i).Item("JoinSensorType_LoggerModuleID").ToString.Length) & dgdSensors.Rows(i).Item("SensorValue").ToString & Space(30 - dgdSensors.Rows(i).Item("SensorValue").ToString.Length))

                    Next
                    ' These run only after the last row is written. Closing the writer also closes
                    ' sConfSensor.
                    swConfSensor.Flush()
                    swConfSensor.Close()
                    sConfSensor.Dispose()
                Catch ex As Exception
                End Try
            Catch ex As Exception
            End Try
        Catch ex As Exception
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Wired to btnIitielize. Only the text before the first underscore separator is used, with
    ''' CR-LF pairs removed. For example, "a+b", a line break, the separator, then "notes" gives
    ''' "a+b". The result is passed through Initialized_P, kept in formool and handed to
    ''' Initialized_DB.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIitielize.Click
        Dim initilize As String = Me.txtFormula.Text
        If (initilize.Contains("_________________________________________________________________________________________")) Then

            Dim ss() As String = Split(initilize, "_________________________________________________________________________________________")
            formool = Replace(ss(0), vbCrLf, "")
            formool = Initialized_P(formool)
            Initialized_DB(formool)

        Else

            ' Without a separator the whole text is used and its line breaks are kept.
            formool = Initialized_P(Me.txtFormula.Text)
            Initialized_DB(formool)
        End If
    End Sub
    Private Sub btnEvaluate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEvaluate.Click
        Dim ev As New mcCalc
        ' Evaluates the class-level initilize, not the text box or formool, and appends the
        ' result. If evaluate returned 7, "a+b" would become "a+b   = 7", and each click adds
        ' another suffix.
        Me.txtFormula.Text = Me.txtFormula.Text & "   = " & ev.evaluate(initilize)

    End Sub
    ''' <summary>
    ''' Saves alias and type for every grid row, ticked or not, then reloads, rewrites the config
    ''' file and closes the form.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim Dtsenupdate As New DataTable
        Dtsenupdate.Columns.Add("JoinSensorType_LoggerModuleID")
        Dtsenupdate.Columns.Add("SensorAliasName")
        Dtsenupdate.Columns.Add("SensorTypeName")
        ' Each Rows.Add is followed by Rows(ll), so table row ll always mirrors grid row ll.
        For ll As Long = 0 To DGRD.Rows.Count - 1
            Dtsenupdate.Rows.Add()
            With Dtsenupdate.Rows(ll)
                .Item("JoinSensorType_LoggerModuleID") = DGRD.Rows(ll).Cells("SenID").Value
                Dim celn As DataGridViewComboBoxCell = CType(DGRD.Rows(ll).Cells(5), DataGridViewComboBoxCell)
                ' The alias comes from the combo cell's selected Value, so a user's choice in
                ' column 5 is what gets saved.
                .Item("SensorAliasName") = celn.Value.ToString

                .Item("SensorTypeName") = DGRD.Rows(ll).Cells("SenType").Value
            End With
        Next
        ' This call is not inside a Try, so an exception here leaves the handler before the file
        ' is written and the form stays open.
        DatabaseLayer.Update_Sensors_Definition(Dtsenupdate)
        Try
            ' Refreshes tblSensor so the form's shared table matches the definitions just saved.
            ' Failures are ignored.
            DatabaseLayer.GetSensors_Of_Staion(tblSensor, stWmocode)

        Catch ex As Exception

        End Try
        Try
            DatabaseLayer.usp_GetSensorsOfStation_config(dgdSensors, stWmocode)
            Dim sConfSensor As New IO.FileStream(GetRegKey("Software\Lordabex\AWS\Config", "LoggingPath") & "ConfigSensors_" & stWmocode & ".txt", IO.FileMode.Create, IO.FileAccess.Write, IO.FileShare.ReadWrite)
            Dim swConfSensor As New IO.StreamWriter(sConfSensor)
            Try

                swConfSensor.WriteLine("WMOCode".ToString & Space(30 - "WMOCode".Length) & "FK_LoggerModuleID".ToString & Space(30 - "FK_LoggerModuleID".Length) & "ChannelName".ToString & Space(30 - "ChannelName".Length) & "LastValueUpdatedDateTime".ToString & Space(30 - "LastValueUpdatedDateTime".Length) & "SensorAliasName".ToString & Space(30 - "SensorAliasName".Length) & "SensorLocalMinValue".ToString & Space(30 - "SensorLocalMinValue".Length) & "SensorLocalMaxValue".ToString & Space(30 - "SensorLocalMaxValue".Length) & "MeasurementUnit".ToString & Space(30 - "MeasurementUnit".Length) & "FK_SensorTypeID".ToString & Space(30 - "FK_SensorTypeID".Length) & "ValueQuality".ToString & Space(30 - "ValueQuality".Length) & "IsSendingAlarm".ToString & Space(30 - "IsSendingAlarm".Length) & "JoinSensorType_LoggerModuleID".ToString & Space(30 - "JoinSensorType_LoggerModuleID".Length) & "SensorValue".ToString & Space(30 - "SensorValue".Length))
                Try

                    For i As Integer = 0 To dgdSensors.Rows.Count - 1

                        ' Same row layout as the writer in btnSensorUpdate_Click. Change both
                        ' together, since whichever handler runs last overwrites the file.
                        swConfSensor.WriteLine((stWmocode.ToString & Space(30 - stWmocode.ToString.Length) & dgdSensors.Rows(i).Item("FK_LoggerModuleID") & Space(30 - dgdSensors.Rows(i).Item("FK_LoggerModuleID").ToString.Length)) & LSet(dgdSensors.Rows(i).Item("ChannelName").ToString, 30) & dgdSensors.Rows(i).Item("LastValueUpdatedDateTime").ToString & Space(30 - dgdSensors.Rows(i).Item("LastValueUpdatedDateTime").ToString.Length) & LSet(dgdSensors.Rows(i).Item("SensorAliasName").ToString, 30) & dgdSensors.Rows(i).Item("MonthlySensorMin").ToString & Space(30 - dgdSensors.Rows(i).Item("MonthlySensorMin").ToString.Length) & dgdSensors.Rows(i).Item("MonthlySensorMax").ToString & Space(30 - dgdSensors.Rows(i).Item("MonthlySensorMax").ToString.Length) & dgdSensors.Rows(i).Item("MeasurementUnit").ToString & Space(30 - dgdSensors.Rows(i).Item("MeasurementUnit").ToString.Length) & dgdSensors.Rows(i).Item("FK_SensorTypeID").ToString & Space(30 - dgdSensors.Rows(i).Item("FK_SensorTypeID").ToString.Length) & dgdSensors.Rows(i).Item("ValueQuality").ToString & Space(30 - dgdSensors.Rows(i).Item("ValueQuality").ToString.Length) & dgdSensors.Rows(i).Item("IsSendingAlarm").ToString & Space(30 - dgdSensors.Rows(i).Item("IsSendingAlarm").ToString.Length) & dgdSensors.Rows(i).Item("JoinSensorType_LoggerModuleID").ToString & Space(30 - dgdSensors.Rows(i).Item("JoinSensorType_LoggerModuleID").ToString.Length) & dgdSensors.Rows(i).Item("SensorValue").ToString & Space(30 - dgdSensors.Rows(i).Item("SensorValue").ToString.Length))

                    Next
                    swConfSensor.Flush()
                    swConfSensor.Close()
                    sConfSensor.Dispose()
                Catch ex As Exception
                End Try
            Catch ex As Exception
            End Try
        Catch ex As Exception
        End Try
        ' Reached even when writing the file failed, because those failures are swallowed above.
        Me.Close()
    End Sub
    ''' <summary>
    ''' Empties the formula box before showing frmFormula, so the next text there comes from that
    ''' form or the user.
    ''' </summary>
    Private Sub btnAddformula_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddformula.Click
        Me.txtFormula.Text = ""
        frmFormula.Show()
    End Sub

    ''' <summary>
    ''' Releases a COM object. Any failure is swallowed, and the Finally forces a garbage collection
    ''' whether or not the release succeeded.
    ''' </summary>
    Private Sub releaseObject(ByVal obj As Object)
        Try
            System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            obj = Nothing
        Catch ex As Exception
            obj = Nothing
        Finally
            GC.Collect()
        End Try
    End Sub
End Class
