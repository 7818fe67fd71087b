' Supplies default value ranges for sensor alias names and adds a new sensor channel to the
' station from this form. Option Compare Text makes every = and Select Case string comparison in
' the file ignore case. Adding a sensor looks up the module ID by module name, rejects an alias
' that already exists and saves one row through DatabaseLayer. For virtual sensors it stores the
' formula only after that save succeeds. Both paths then rebuild the DGRD grid from a fresh
' station sensor query, filling arithmetic formulas row by row, and make a second pass through
' AliasNameCombo once all rows exist.
Option Compare Text

Imports System.ServiceProcess

Partial Public Class frmChannelsSettingEXT
    Inherits System.Windows.Forms.Form


#Region "--------Set Default Range--------"
    ''' <summary>
    ''' Returns the default range as "min&amp;max" text, matched on the lowered alias. For example
    ''' "QFF" becomes "qff" and yields "900&amp;1100". No return type is declared, so callers
    ''' receive an Object holding the string. Any alias that is not listed, including empty text,
    ''' falls through to "-10000&amp;10000".
    ''' </summary>
    Public Function SetDefaultRange(ByVal AliasName As String)
        Select Case LCase(AliasName)
            Case "air temperature"
                Return "-50" & "&" & "50"
            Case "rel. humidity"
                Return "1" & "&" & "100"
            Case "dewpoint"
                Return "-50" & "&" & "50"
            Case "qff"
                Return "900" & "&" & "1100"
            Case "air pressure"
                Return "680" & "&" & "1100"
            ' Mixed-case labels such as "reflectedRad" still match the lowered alias because
            ' Option Compare Text makes Select Case ignore case.
            Case "radiation", "reflectedRad", "shortwave", "netshortwave", "downward", "upward", "diffused", "direct", "positiveNet", "negativeNet"
                Return "0" & "&" & "4000"
            Case "total radiation"
                Return "0" & "&" & "100000"
            Case "rain", "rain sum"
                Return "0" & "&" & "100"
            Case "water level"
                Return "0" & "&" & "500"
            Case "soil temperature 0cm", "soil temperature 5cm", "soil temperature 10cm", "soil temperature 20cm", "soil temperature 30cm", "soil temperature 50cm", "soil temperature 100cm"
                Return "-50" & "&" & "50"
            Case "soil humidity 5cm", "soil humidity 10cm", "soil humidity 20cm", "soil humidity 30cm", "soil humidity 50cm", "soil humidity 70cm", "soil humidity 100cm"
                Return "1" & "&" & "100"
            Case "wind speed"
                Return "0" & "&" & "60"
            Case "wind direction"
                Return "0" & "&" & "360"
            Case "surface temperature"
                Return "-50" & "&" & "50"
            Case "sun shine"
                Return "0" & "&" & "1000"
            Case "evaporation"
                Return "0" & "&" & "50"
            ' "NA", hail, thunder storme and snow depth all give the same range as the Else
            ' branch.
            Case "NA"
                Return "-10000" & "&" & "10000"
            Case "hail", "thunder storme", "snow depth"
                Return "-10000" & "&" & "10000"
            Case "windrun"
                Return "0" & "&" & "50"
            Case "watertemp"
                Return "-50" & "&" & "50"
            Case "rainindensity"
                Return "0" & "&" & "60"
            Case "snowheight"
                Return "0" & "&" & "300"
            Case "visibility"
                Return "0" & "&" & "50000"
            Case "presentweather"
                Return "0" & "&" & "100"
            Case Else
                Return "-10000" & "&" & "10000"
        End Select

    End Function

#End Region


    ''' <summary>
    ''' If ReleaseComObject throws, for example for an object that is not a COM wrapper, the error
    ''' is ignored. GC.Collect in Finally forces a collection on either outcome.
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

    ''' <summary>
    ''' Scans the installed services in order and returns the first one whose ServiceName equals the
    ''' argument, ignoring case. Returns Nothing when none match.
    ''' </summary>
    Private Function FindService(ByVal servicename As String) As ServiceController
        Dim ss As ServiceController
        Dim services() As System.ServiceProcess.ServiceController
        services = ServiceController.GetServices()
        For Each ss In services
            If ss.ServiceName = servicename Then
                Return ss
            End If
        Next
        Return Nothing
    End Function


    ''' <summary>
    ''' Shows a fixed information message and changes no state.
    ''' </summary>
    Private Sub btnGuide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MsgBox("توجه : نام مستعار سنسور های دمای هوا، تشعشع و رطوبت نسبی رااز حالت پیش فرض تعیین شده تغیر ندهید", MsgBoxStyle.Information)
    End Sub


    ''' <summary>
    ''' Adds one sensor. The "Virtual" type needs an alias, a formula and a channel name, and it
    ''' also saves a formula. Any other type needs only the alias and channel name. flagchange is
    ''' set before validation, so it stays True even when the add is rejected.
    ''' </summary>
    Private Sub btnAddVirtual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddVirtual.Click
        flagchange = True
        If cmbSentype.SelectedItem = "Virtual" Then
            WriteLog_ConfigExt("virtual")
            Try
                ' Or evaluates every operand. If any field is empty, the method shows message
                ' _0070 in the language read from the registry and stops.
                If cmbaliasname.Text = "" Or txtFormula.Text = "" Or cmbchannelName.Text = "" Then
                    MsgBox(GetMsgByCode_Lang("_0070", mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)
                    Exit Sub
                End If

                ' Fills tbl with the module matching the selected name. tbl.Rows(0) is used below
                ' as the foreign key.
                DatabaseLayer.GetLoggerModuleIDByModuleName(tbl, cmbModule.SelectedItem, stWmocode)

                ' This check uses SelectedItem, while the other branch checks the typed Text.
                ' Exceptions from the lookup or the check are swallowed, and the add continues.
                If DatabaseLayer.ISSensorExist(cmbaliasname.SelectedItem) = True Then
                    MsgBox(GetMsgByCode_Lang("_0071", mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)
                    Exit Sub
                End If
            Catch ex As Exception

            End Try
            ' Logs the row count of tbl. A zero here explains a later Rows(0) failure.
            WriteLog_ConfigExt("GetLoggerModuleIDByModuleName" & tbl.Rows.Count)


            ' Clears the staging table, the grid and the sensor list, so that row 0 below is the
            ' new sensor and the grid is rebuilt from scratch.
            Try
                tblAddSensors.Rows.Clear()
                DGRD.Rows.Clear()
                tblSensor.Rows.Clear()
            Catch ex As Exception

            End Try


            ' Gates the formula insert below. It stays False if any step of the save throws.
            Dim sensorSaved As Boolean = False
            Try
                tblAddSensors.Rows.Add()
                tblAddSensors.Rows(0)("ChannelName") = cmbchannelName.Text
                tblAddSensors.Rows(0)("SensorAliasName") = cmbaliasname.Text
                ' & binds looser than -, so this appends Items.Count minus 1 to the WMO code. A
                ' code of "123" with 3 modules gives "1232", and Val returns 1232.
                tblAddSensors.Rows(0)("FK_LoggerModuleID") = Val(stWmocode.ToString & cmbModule.Items.Count - 1.ToString)

                tblAddSensors.Rows(0)("SensorValue") = 0
                tblAddSensors.Rows(0)("LastValueUpdatedDateTime") = Date.Now
                tblAddSensors.Rows(0)("SensorTypeName") = "Virtual"
                ' Replaces the value set above with the module ID found by name. If that lookup
                ' returned no rows, Rows(0) throws, the error is logged and shown, and the sensor
                ' is not saved.
                tblAddSensors.Rows(0)("FK_LoggerModuleID") = tbl.Rows(0)("LoggerModuleID")

                tblAddSensors.Rows(0)("WMOCode") = stWmocode
                ' Also reads tbl.Rows(0), so it throws too when the lookup was empty, and the save
                ' is skipped.
                WriteLog_ConfigExt("cmbchannelName.Text=" & cmbchannelName.Text & cmbaliasname.Text & Val(stWmocode.ToString & cmbModule.Items.Count - 1.ToString) & tbl.Rows(0)("LoggerModuleID"))
                DatabaseLayer.Save_Sensors_Of_Station(tblAddSensors)
                sensorSaved = True
            Catch ex As Exception
                WriteLog_ConfigExt("err1:" & ex.Message)
                MsgBox("tblAddSensors" & ex.Message)
            End Try

            ' Empties both the rows and the schema of tblAddSen. Errors are ignored.
            Try
                tblAddSen.Rows.Clear()
                tblAddSen.Columns.Clear()
            Catch ex As Exception

            End Try

            Try
                ' Runs only when the sensor save above succeeded. The formula is keyed by alias name.
                If sensorSaved Then DatabaseLayer.tblFormula_Insert(cmbaliasname.Text, txtFinalFormoola.Text, CStr(cmbunit.SelectedItem))
            Catch ex As Exception
                ' On failure shows a fixed prefix with the exception message. The sensor row that
                ' was already saved stays.
                MsgBox("خطا در افزودن فرمول" & ex.Message)
            End Try


            ' Reloads the station's sensors and adds one grid row per sensor, so grid row i always
            ' matches table row i.
            Try
                DatabaseLayer.usp_GetSensorsOfStation_ByMainExt(tblSensor, mdlConfig.stWmocode, True)
                For i As Integer = 0 To tblSensor.Rows.Count - 1
                    DGRD.Rows.Add()
                    DGRD.Rows(i).Cells("SenID").Value = tblSensor.Rows(i).Item("JoinSensorType_LoggerModuleID")
                    DGRD.Rows(i).Cells("SenOwner").Value = tblSensor.Rows(i).Item("LoggerModuleName")
                    ' Column 5 is a combo cell. It gets only this sensor's alias as its item, so
                    ' setting Value to that alias is accepted.
                    Dim den As DataGridViewComboBoxCell = DGRD.Rows(i).Cells(5)
                    den.Items.Add(tblSensor.Rows(i).Item("SensorAliasName"))
                    den.Value = tblSensor.Rows(i).Item("SensorAliasName")
                    DGRD.Rows(i).Cells("SenName").Value = tblSensor.Rows(i).Item("ChannelName")
                    DGRD.Rows(i).Cells("SenType").Value = tblSensor.Rows(i).Item("SensorTypeName")
                    DGRD.Rows(i).Cells("SenValue").Value = tblSensor.Rows(i).Item("SensorValue")
                    DGRD.Rows(i).Cells("SenUnit").Value = tblSensor.Rows(i).Item("MeasurementUnit")
                    ' Arithmetic channels take their formula and unit from a separate query, and
                    ' that unit overrides the one set above. If the query returns no rows, the
                    ' formula shows "-".
                    If tblSensor.Rows(i).Item("ChannelName") = "Arithmetic" Then
                        DatabaseLayer.usp_tblJoinSensorType_LoggerModule_SelectAll_ArithmeticFormul(tblSensor1, stWmocode, tblSensor.Rows(i).Item("JoinSensorType_LoggerModuleID"))
                        DGRD.Rows(i).Cells("formula").Value = If(tblSensor1.Rows.Count > 0, tblSensor1.Rows(0).Item("Formula"), "-")
                        If tblSensor1.Rows.Count > 0 Then DGRD.Rows(i).Cells("SenUnit").Value = tblSensor1.Rows(0).Item("Unit")
                    Else
                        DGRD.Rows(i).Cells("formula").Value = "-"
                    End If

                Next
            Catch ex As Exception
                ' A failure stops the fill partway through. Rows added so far remain in the grid.
                WriteLog_ConfigExt("err2:" & ex.Message)
            End Try

            ' Runs after all grid rows exist and passes each sensor's type, row index and alias to
            ' AliasNameCombo.
            Try
                For i As Integer = 0 To tblSensor.Rows.Count - 1
                    AliasNameCombo(tblSensor.Rows(i).Item("SensorTypeName"), i, tblSensor.Rows(i).Item("SensorAliasName"))
                Next
            Catch ex As Exception
                WriteLog_ConfigExt("err3:" & ex.Message)
            End Try

            Try
                ' Leaves tblSensor empty once the grid is filled.
                tblSensor.Rows.Clear()
            Catch ex As Exception

            End Try
        Else
            ' Non-virtual sensors need no formula. Unlike the virtual branch, the lookup and
            ' existence check below are not inside a Try, so their errors reach the caller.
            If cmbaliasname.Text = "" Or cmbchannelName.Text = "" Then
                MsgBox(GetMsgByCode_Lang("_0070", mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)
                Exit Sub
            End If

            DatabaseLayer.GetLoggerModuleIDByModuleName(tbl, cmbModule.SelectedItem, stWmocode)
            If DatabaseLayer.ISSensorExist(Me.cmbaliasname.Text) = True Then
                MsgBox(GetMsgByCode_Lang("_0071", mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)
                Exit Sub
            End If
            ' Builds a local table holding only the seven columns this save fills.
            Dim tblSensors As New DataTable
            tblSensors.Clear()
            tblSensors.Columns.Add("ChannelName")
            tblSensors.Columns.Add("SensorAliasName")
            tblSensors.Columns.Add("SensorValue")
            tblSensors.Columns.Add("IsSendingAlarm")
            tblSensors.Columns.Add("LastValueUpdatedDateTime")
            tblSensors.Columns.Add("SensorTypeName")
            tblSensors.Columns.Add("FK_LoggerModuleID")

            Try
                tblSensors.Rows.Add()
                tblSensors.Rows(0)("SensorTypeName") = cmbSentype.SelectedItem
                ' The timestamp is stored as yyyy/MM/dd HH:mm:ss text, not as a Date as in the
                ' virtual branch.
                tblSensors.Rows(0)("LastValueUpdatedDateTime") = Format(Now, "yyyy/MM/dd HH:mm:ss")
                tblSensors.Rows(0)("SensorValue") = Nothing
                tblSensors.Rows(0)("SensorAliasName") = Me.cmbaliasname.Text
                tblSensors.Rows(0)("ChannelName") = cmbchannelName.Text
                ' The key is the module ID found by name above. If that lookup returned no rows,
                ' Rows(0) throws and the error is shown.
                tblSensors.Rows(0)("FK_LoggerModuleID") = tbl.Rows(0)("LoggerModuleID")
                ' New sensors start with alarm sending off (0) and no value.
                tblSensors.Rows(0)("IsSendingAlarm") = 0
                DatabaseLayer.Save_Sensors_Of_Station(tblSensors)
            Catch ex As Exception
                ' Save errors are shown, and the grid reload still runs.
                MsgBox("tblSensors" & ex.Message)
            End Try

            ' Reload errors are ignored, which leaves the grid empty.
            Try
                DGRD.Rows.Clear()
                DatabaseLayer.usp_GetSensorsOfStation_ByMainExt(tblSensor, mdlConfig.stWmocode, True)
            Catch ex As Exception
            End Try


            Try
                For i As Integer = 0 To tblSensor.Rows.Count - 1
                    DGRD.Rows.Add()
                    DGRD.Rows(i).Cells("SenID").Value = tblSensor.Rows(i).Item("JoinSensorType_LoggerModuleID")
                    DGRD.Rows(i).Cells("SenOwner").Value = tblSensor.Rows(i).Item("LoggerModuleName")
                    Dim den As DataGridViewComboBoxCell = DGRD.Rows(i).Cells(5)
                    den.Items.Add(tblSensor.Rows(i).Item("SensorAliasName"))
                    den.Value = tblSensor.Rows(i).Item("SensorAliasName")
                    DGRD.Rows(i).Cells("SenName").Value = tblSensor.Rows(i).Item("ChannelName")
                    DGRD.Rows(i).Cells("SenType").Value = tblSensor.Rows(i).Item("SensorTypeName")
                    DGRD.Rows(i).Cells("SenValue").Value = tblSensor.Rows(i).Item("SensorValue")
                    DGRD.Rows(i).Cells("SenUnit").Value = tblSensor.Rows(i).Item("MeasurementUnit")
                    ' A missing formula row shows "-".
                    If tblSensor.Rows(i).Item("ChannelName") = "Arithmetic" Then
                        DatabaseLayer.usp_tblJoinSensorType_LoggerModule_SelectAll_ArithmeticFormul(tblSensor1, stWmocode, tblSensor.Rows(i).Item("JoinSensorType_LoggerModuleID"))
                        DGRD.Rows(i).Cells("formula").Value = If(tblSensor1.Rows.Count > 0, tblSensor1.Rows(0).Item("Formula"), "-")
                        If tblSensor1.Rows.Count > 0 Then DGRD.Rows(i).Cells("SenUnit").Value = tblSensor1.Rows(0).Item("Unit")
                    Else
                        DGRD.Rows(i).Cells("formula").Value = "-"
                    End If
                Next
                ' Errors from AliasNameCombo stop the remaining rows and are ignored. The grid
                ' rows already filled stay.
                Try
                    For i As Integer = 0 To tblSensor.Rows.Count - 1
                        AliasNameCombo(tblSensor.Rows(i).Item("SensorTypeName"), i, tblSensor.Rows(i).Item("SensorAliasName"))
                    Next
                Catch ex As Exception
                End Try

            Catch ex As Exception
            End Try
        End If

    End Sub

End Class
