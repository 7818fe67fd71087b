' Saves the sensor alias and type edits from the grid, reloads the grid from the database, and
' then writes two fixed-width text exports of the station's sensor and logger-module setup. One
' click runs every step in order: build a table from the grid, send it to the database layer,
' rebuild the grid and module combo from tblSensor, start the service if it is stopped, then write
' the files. Form state (tblSensor, tblSensor1, dgdSensors, stWmocode) links the steps, and most
' failures are logged or ignored rather than stopping later steps. Option Compare Text makes the
' string comparison with "Arithmetic" case-insensitive.
Option Compare Text

Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.ServiceProcess
Imports System.Drawing.Drawing2D
Imports System.security
Imports System.IO
Partial Public Class frmChannelsSettingEXT
    Inherits System.Windows.Forms.Form


    Private Sub btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn.Click
        ' flagchange is set first, so it stays True even if the save or reload below fails.
        ' Stopping tmrBlinkButton2 and resetting the color end the button's blinking state.
        flagchange = True
        btn.ForeColor = Color.Black
        tmrBlinkButton2.Enabled = False
        Dim _Count As Long
        Dim reloadFailed As Boolean = False
        ' tblInsert gets one row per grid row, in grid order, so index _Count names the same
        ' sensor in both. Its columns are untyped and take the cell values as they are.
        Dim tblInsert As New DataTable
        tblInsert.Columns.Add("JoinSensorType_LoggerModuleID")
        tblInsert.Columns.Add("SensorAliasName")
        tblInsert.Columns.Add("SensorTypeName")
        For _Count = 0 To DGRD.Rows.Count - 1 Step 1

            tblInsert.Rows.Add()

            With tblInsert.Rows(_Count)
                .Item("JoinSensorType_LoggerModuleID") = DGRD.Rows(_Count).Cells("SenID").Value
                ' Column 5 is read by position, not by name, and its value is stored as the alias
                ' name. Reordering the grid's columns changes what gets saved. A cell with no
                ' value (as after a scan) is saved as an empty alias.
                Dim cmb As DataGridViewComboBoxCell = DGRD.Rows(_Count).Cells(5)
                .Item("SensorAliasName") = Convert.ToString(cmb.Value)
                .Item("SensorTypeName") = DGRD.Rows(_Count).Cells("SenType").Value
            End With


        Next
        ' The whole table goes to the database in one call, and no result is checked here.
        DatabaseLayer.Update_Sensors_Definition(tblInsert)
        '==========================================================================================
        Try

            ' The grid is emptied so that it is rebuilt only from what the database now holds, not
            ' from the edited cells.
            DGRD.Rows.Clear()
            DatabaseLayer.usp_GetSensorsOfStation_ByMainExt(tblSensor, stWmocode, True)

            ' The module entry is added only if the combo does not hold it yet. If tblSensor is
            ' empty, Rows(0) throws, the combo is left as it was, and the grid stays empty.
            If Not cmbModule.Items.Contains(tblSensor.Rows(0)("LoggerModuleName")) Then
                cmbModule.Items.Add(tblSensor.Rows(0)("LoggerModuleName"))
            End If
            ' Index 0 selects the first combo entry, which is not the newly added entry if the
            ' combo already held others.
            cmbModule.SelectedIndex = 0

        Catch ex As Exception

        End Try


        Try

            ' Rows are added and then addressed by the same index, which holds because the grid
            ' was cleared above. Each alias combo cell gets the stored alias as its only item, so
            ' the value set next is one of its items.
            For _Count = 0 To tblSensor.Rows.Count - 1 Step 1

                DGRD.Rows.Add()
                DGRD.Rows(_Count).Cells("SenID").Value = tblSensor.Rows(_Count)("JoinSensorType_LoggerModuleID")
                DGRD.Rows(_Count).Cells("SenOwner").Value = tblSensor.Rows(_Count)("LoggerModuleName")
                Dim cmb As DataGridViewComboBoxCell = DGRD.Rows(_Count).Cells(5)
                cmb.Items.Add(tblSensor.Rows(_Count)("SensorAliasName"))
                cmb.Value = tblSensor.Rows(_Count)("SensorAliasName")

                DGRD.Rows(_Count).Cells("SenName").Value = tblSensor.Rows(_Count)("ChannelName")
                DGRD.Rows(_Count).Cells("SenType").Value = tblSensor.Rows(_Count)("SensorTypeName")
                DGRD.Rows(_Count).Cells("SenValue").Value = tblSensor.Rows(_Count)("SensorValue")
                DGRD.Rows(_Count).Cells("SenUnit").Value = tblSensor.Rows(_Count)("MeasurementUnit")


                If tblSensor.Rows(_Count)("ChannelName") = "Arithmetic" Then

                    ' tblSensor1 is refilled for each arithmetic channel. When it returns a row,
                    ' that row's unit replaces the unit taken from tblSensor.
                    DatabaseLayer.usp_tblJoinSensorType_LoggerModule_SelectAll_ArithmeticFormul(tblSensor1, stWmocode, tblSensor.Rows(_Count)("JoinSensorType_LoggerModuleID"))

                    ' If tblSensor1 has no rows, the formula shows "-".
                    DGRD.Rows(_Count).Cells("formula").Value = If(tblSensor1.Rows.Count > 0, tblSensor1.Rows(0)("Formula"), "-")
                    If tblSensor1.Rows.Count > 0 Then DGRD.Rows(_Count).Cells("SenUnit").Value = tblSensor1.Rows(0)("Unit")

                Else
                    DGRD.Rows(_Count).Cells("formula").Value = "-"
                End If
            Next _Count


            ' Each saved row's type name, position and alias from before the reload are handed on.
            ' Errors are swallowed here, so they never set reloadFailed.
            Try
                For _Count = 0 To tblInsert.Rows.Count - 1
                    AliasNameCombo(tblInsert.Rows(_Count)("SensorTypeName"), _Count, tblInsert.Rows(_Count)("SensorAliasName"))

                Next
            Catch ex As Exception

            End Try


        Catch ex As Exception
            ' A failure while filling the grid suppresses the success message. If some rows were
            ' added before the failure, the service check and the exports still run.
            reloadFailed = True
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
        Try
            Dim servic As System.ServiceProcess.ServiceController
            ' Start runs only when the service is stopped, and Refresh reloads Status afterwards.
            ' Any exception from the lookup or the start is ignored.
            servic = FindService("AWS Main Service Ext.")

            If servic.Status = ServiceProcess.ServiceControllerStatus.Stopped Then
                servic.Start()
                servic.Refresh()
            End If
        Catch ex As Exception

        End Try

        ' An empty grid skips both the success message and the text exports. This happens when the
        ' station has no sensors or the reload added no rows.
        If DGRD.Rows.Count = 0 Then Exit Sub

        ' The message text is looked up by code in the language stored in the registry.
        If Not reloadFailed Then MsgBox(GetMsgByCode_Lang("_0069", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)

        Try
            ' dgdSensors is read as a data table, separate from the on-screen grid.
            ' FileMode.Create replaces any earlier file of the same name. The file name is
            ' appended directly to the LoggingPath value, so that value must end with a path
            ' separator.
            DatabaseLayer.usp_GetSensorsOfStation_config(dgdSensors, stWmocode)
            Dim filesen As FileStream = New FileStream(GetRegKey("Software\Lordabex\AWS\Config", "LoggingPath") & "ConfigSensors_" & mdlConfig.stWmocode & ".txt", FileMode.Create, FileAccess.Write, FileShare.ReadWrite)

            Dim sws As StreamWriter = New StreamWriter(filesen)
            Try
                ' Each column is padded to 30 characters. For example, "WMOCode" has 7 characters,
                ' so 23 spaces follow it. A value of exactly 30 characters gets no gap. A longer
                ' channel or alias name is cut to 30 by LSet. Any other longer value gives Space a
                ' negative count, which throws and ends the export at that row before Flush and
                ' Close run.
                sws.WriteLine("WMOCode" & Space(30 - "WMOCode".Length) & "FK_LoggerModuleID" & Space(30 - "FK_LoggerModuleID".Length) & "ChannelName" & Space(30 - "ChannelName".Length) & "LastValueUpdatedDateTime" & Space(30 - "LastValueUpdatedDateTime".Length) & "SensorAliasName" & Space(30 - "SensorAliasName".Length) & "SensorLocalMinValue" & Space(30 - "SensorLocalMinValue".Length) & "SensorLocalMaxValue" & Space(30 - "SensorLocalMaxValue".Length) & "MeasurementUnit" & Space(30 - "MeasurementUnit".Length) & "FK_SensorTypeID" & Space(30 - "FK_SensorTypeID".Length) & "ValueQuality" & Space(30 - "ValueQuality".Length) & "IsSendingAlarm" & Space(30 - "IsSendingAlarm".Length) & "JoinSensorType_LoggerModuleID" & Space(30 - "JoinSensorType_LoggerModuleID".Length) & "SensorValue" & Space(30 - "SensorValue".Length))

                Try
                    For _Count1 As Integer = 0 To dgdSensors.Rows.Count - 1


                        ' Fields follow the header order, but the min and max columns hold
                        ' MonthlySensorMin and MonthlySensorMax values. For example, a
                        ' FK_LoggerModuleID of 12 is followed by 28 spaces.
                        sws.WriteLine(stWmocode & Space(30 - stWmocode.ToString.Length) & dgdSensors.Rows(_Count1)("FK_LoggerModuleID") & Space(30 - dgdSensors.Rows(_Count1)("FK_LoggerModuleID").ToString.Length) & LSet((dgdSensors.Rows(_Count1)("ChannelName")).ToString, 30) & (dgdSensors.Rows(_Count1)("LastValueUpdatedDateTime")).ToString & Space(30 - dgdSensors.Rows(_Count1)("LastValueUpdatedDateTime").ToString.Length) & LSet((dgdSensors.Rows(_Count1)("SensorAliasName")).ToString, 30) & dgdSensors.Rows(_Count1)("MonthlySensorMin").ToString & Space(30 - dgdSensors.Rows(_Count1)("MonthlySensorMin").ToString.Length) & dgdSensors.Rows(_Count1)("MonthlySensorMax").ToString & Space(30 - dgdSensors.Rows(_Count1)("MonthlySensorMax").ToString.Length) & dgdSensors.Rows(_Count1)("MeasurementUnit").ToString & Space(30 - dgdSensors.Rows(_Count1)("MeasurementUnit").ToString.Length) & dgdSensors.Rows(_Count1)("FK_SensorTypeID").ToString & Space(30 - dgdSensors.Rows(_Count1)("FK_SensorTypeID").ToString.Length) & (dgdSensors.Rows(_Count1)("ValueQuality")).ToString & Space(30 - dgdSensors.Rows(_Count1)("ValueQuality").ToString.Length) & dgdSensors.Rows(_Count1)("IsSendingAlarm").ToString & Space(30 - dgdSensors.Rows(_Count1)("IsSendingAlarm").ToString.Length) & dgdSensors.Rows(_Count1)("JoinSensorType_LoggerModuleID").ToString & Space(30 - dgdSensors.Rows(_Count1)("JoinSensorType_LoggerModuleID").ToString.Length) & (dgdSensors.Rows(_Count1)("SensorValue")).ToString & Space(30 - dgdSensors.Rows(_Count1)("SensorValue").ToString.Length))

                    Next

                    sws.Flush()
                    sws.Close()
                    filesen.Dispose()

                Catch ex As Exception
                    WriteLog_ConfigExt(" Export to text file sensor1" & ex.Message)
                End Try

            Catch ex As Exception
                WriteLog_ConfigExt(" Export to text file sensor2" & ex.Message)
            Finally
                ' The Finally closes the writer and releases the file even after the inner handler
                ' has logged a failure, so a partial file keeps the rows written before the error.
                sws.Close()
                filesen.Dispose()
            End Try

        Catch ex As Exception
            WriteLog_ConfigExt(" Export to text file sensor3" & ex.Message)
        End Try
        '==========================================================================================
        Dim tblmdl As New DataTable
        '-------------------

        ''' '''''''''''''''''''''configmdl'''''''''''''''''''''


        Try
            ' If this query fails, tblmdl stays empty and the module file gets only its header.
            DatabaseLayer.usp_tblLoggerModules_SelectAll(tblmdl)


        Catch ex As Exception

        End Try

        Try
            ' The folder comes from the Config\Ext key rather than the Config key used for the
            ' sensor file, so the two exports can land in different folders.
            Dim filemdl As FileStream = New FileStream(GetRegKey("Software\Lordabex\AWS\Config\Ext", "LoggingPath") & "ConfigModule_" & mdlConfig.stWmocode & ".txt", FileMode.Create, FileAccess.Write, FileShare.ReadWrite)

            Dim swm As StreamWriter = New StreamWriter(filemdl)
            Try
                ' Module columns are padded to 50 characters; "Wmocode", for example, is followed
                ' by 43 spaces. No value is cut with LSet here, so any value longer than 50
                ' characters throws and ends the rows at that point.
                swm.WriteLine("LoggerModuleName" & Space(50 - "LoggerModuleName".Length) & "VendorName" & Space(50 - "VendorName".Length) & "LoggerModuleModel" & Space(50 - "LoggerModuleModel".Length) & "SerialNumber" & Space(50 - "SerialNumber".Length) & "HardwareVersion" & Space(50 - "HardwareVersion".Length) & "SoftwareVersion" & Space(50 - "SoftwareVersion".Length) & "ChannelNumber" & Space(50 - "ChannelNumber".Length) & "LoggerModuleID" & Space(50 - "LoggerModuleID".Length) & "Wmocode" & Space(50 - "Wmocode".Length))

                WriteLog_ConfigExt("tblmdl.Rows.Count" & tblmdl.Rows.Count)
                Try
                    For _Count1 As Integer = 0 To tblmdl.Rows.Count - 1

                        ' Each module row is also logged with its fields run together without
                        ' separators, before it is written to the file.
                        WriteLog_ConfigExt(tblmdl.Rows(_Count1)("LoggerModuleName") & tblmdl.Rows(_Count1)("VendorName") & tblmdl.Rows(_Count1)("LoggerModuleModel") & tblmdl.Rows(_Count1)("SerialNumber") & tblmdl.Rows(_Count1)("HardwareVersion").ToString & tblmdl.Rows(_Count1)("SoftwareVersion").ToString & tblmdl.Rows(_Count1)("ChannelNumber").ToString & tblmdl.Rows(_Count1)("LoggerModuleID").ToString)

                        swm.WriteLine(tblmdl.Rows(_Count1)("LoggerModuleName") & Space(50 - tblmdl.Rows(_Count1)("LoggerModuleName").ToString.Length) & tblmdl.Rows(_Count1)("VendorName") & Space(50 - tblmdl.Rows(_Count1)("VendorName").ToString.Length) & tblmdl.Rows(_Count1)("LoggerModuleModel").ToString & Space(50 - tblmdl.Rows(_Count1)("LoggerModuleModel").ToString.Length) & tblmdl.Rows(_Count1)("SerialNumber").ToString & Space(50 - tblmdl.Rows(_Count1)("SerialNumber").ToString.Length) & tblmdl.Rows(_Count1)("HardwareVersion").ToString & Space(50 - tblmdl.Rows(_Count1)("HardwareVersion").ToString.Length) & tblmdl.Rows(_Count1)("SoftwareVersion").ToString & Space(50 - tblmdl.Rows(_Count1)("SoftwareVersion").ToString.Length) & tblmdl.Rows(_Count1)("ChannelNumber").ToString & Space(50 - tblmdl.Rows(_Count1)("ChannelNumber").ToString.Length) & tblmdl.Rows(_Count1)("LoggerModuleID").ToString & Space(50 - tblmdl.Rows(_Count1)("LoggerModuleID").ToString.Length) & stWmocode.ToString & Space(50 - stWmocode.ToString.Length))
                    Next

                Catch ex As Exception
                    WriteLog_ConfigExt(" Export to text file module1" & ex.Message)

                End Try

                ' Unlike the sensor export, Flush and Close still run after a row failure, because
                ' that failure is caught inside this Try.
                swm.Flush()
                swm.Close()
                filemdl.Dispose()

                '-------------------------------

            Catch ex As Exception
                WriteLog_ConfigExt(" Export to text file module2" & ex.Message)
            End Try

        Catch ex As Exception
            WriteLog_ConfigExt(" Export to text file module3" & ex.Message)
        End Try
    End Sub



End Class
