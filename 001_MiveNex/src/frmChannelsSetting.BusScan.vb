' Runs a bus scan when the scan button is clicked, after the user answers Yes to two questions. It
' stops two Windows services, sets up the shared serial port from registry values and calls
' BUS_Interface.Scan_BUS. Each logger found becomes a row in a module table, with an ID built from
' stWmocode. That table is saved to the database, shown in DGRDModules and cmbModule, and written
' to a fixed-width text file. Every sensor of every logger becomes a row in a second table, which
' is saved, then reloaded from the database to fill DGRD. Nearly every step has its own Try block,
' so a failure is reported or logged and the later steps still run.
Option Compare Text
Option Explicit On

Imports System.IO
Imports System.IO.Ports
Imports System.ServiceProcess
Imports ASPNETPRG.ShamsiCalendar

Partial Public Class frmChannelsSetting
	Inherits System.Windows.Forms.Form

#Region "Scan_Protocol groub"
  
    ''' <summary>
    ''' Scan BUS
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnScan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnScan.Click
        ' btnNext is enabled here and again at the end, so it stays usable even when the user
        ' declines or the scan fails.
        btnNext.Enabled = True
        ' Only the interval is set here; the blink timer starts at the very end, after the scan
        ' and grids are done.
        tmrBlinkButton1.Interval = 1000
        Dim app_path As String
        Dim soundpath As String
        Dim temptbl As New DataTable
        Dim temptbl3 As New DataTable
        ' sensor_row is the running row index into temptbl3 across all loggers and is never reset
        ' per logger; msgret1 and msgret2 hold MsgBox results.
        Dim sensor_row, msgret1, msgret2 As Long
        Dim ex As Exception
        Dim sw As FileStream
        Dim FileWriter As StreamWriter
        Dim s As ServiceController, s2 As ServiceController
        Dim dr_sensor As DataRow
        sensor_row = 0
        msgret1 = 0
        msgret2 = 0

        app_path = My.Application.Info.DirectoryPath
        Try
            ' The sound file is looked up next to the executable; if it is missing or cannot play,
            ' the exception is swallowed and the scan goes on.
            soundpath = app_path + "\" + "alarm.wav".ToString
            My.Computer.Audio.Play(soundpath)
        Catch ex
        End Try
        ' The prompt text comes from GetMsgByCode_Lang, in the language stored in the
        ' configuration registry key.
        msgret1 = MsgBox(GetMsgByCode_Lang("_0066", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.YesNo + MsgBoxStyle.Question)
        ' MsgBox returns 7 for No, so answering No to either question leaves the method before
        ' anything is changed.
        If msgret1 = 7 Then Exit Sub
        'if it doesnt populate any sensor check the cables.
        msgret2 = MsgBox(GetMsgByCode_Lang("_0067", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.YesNo + MsgBoxStyle.Question)
        If msgret2 = 7 Then Exit Sub
        ' flagchange is set only after both answers are Yes; everything after this, including a
        ' failed scan, happens with it set.
        flagchange = True

        Try
            ' ManualInpit is written as False before scanning; a failure to write it is ignored.
            SetRegKey("Software\Lordabex\AWS\Config", "ManualInpit", False)
        Catch ex
        End Try
        'connection between form and win-service problem, sybolic/static

        Try
            ' Each service is stopped only if it is found and running. Stop only requests the
            ' stop, and Refresh updates the cached Status. Errors are swallowed so the scan
            ' continues.
            s = FindService("WatchDogService")
            If Not s Is Nothing Then
                If s.Status = ServiceProcess.ServiceControllerStatus.Running Then
                    s.Stop()
                    s.Refresh()
                End If
            End If
        Catch ex
            'connection between form and win-service problem, sybolic/static
        End Try
        Try
            s2 = FindService("AWS Main Service")
            If Not s2 Is Nothing Then
                If s2.Status = ServiceProcess.ServiceControllerStatus.Running Then
                    s2.Stop()
                    s2.Refresh()
                End If
            End If
        Catch ex
            'connection between form and win-service problem, sybolic/static
        End Try
        ' delay runs after both stop requests and before the serial port is configured or opened.
        delay(10000)

        Try
            temptbl.Clear()

            ' These columns hold the fields read from each logger; LoggerModuleID holds the
            ' generated numeric ID.
            temptbl.Columns.Add("LoggerModuleID")
            temptbl.Columns.Add("LoggerModuleName")
            temptbl.Columns.Add("LoggerModuleModel")
            temptbl.Columns.Add("VendorName")
            temptbl.Columns.Add("SerialNumber")
            temptbl.Columns.Add("HardwareVersion")
            temptbl.Columns.Add("SoftwareVersion")
            temptbl.Columns.Add("ChannelNumber")
        Catch ex
            MsgBox("3" & ex.Message)
        End Try

        Try
            ' All three lists are emptied before scanning, so a scan that finds nothing leaves
            ' them empty even though the database keeps the stored modules.
            DGRDModules.Rows.Clear()
            DGRD.Rows.Clear()
            cmbModule.Items.Clear()

        Catch ex
        End Try

        Try
            ' Registry values are strings and rely on implicit conversion. A value that does not
            ' convert jumps to the outer catch, which skips the remaining settings, including
            ' protocol, module count and stop bits.
            BUS_Interface.SPort.PortName = GetRegKey("Software\Lordabex\AWS\Config", "COMPort")
            BUS_Interface.SPort.BaudRate = GetRegKey("Software\Lordabex\AWS\Config", "BaudRate")
            BUS_Interface.SPort.DataBits = GetRegKey("Software\Lordabex\AWS\Config", "Databits")
            Try
                ' RTS has its own Try, so a missing or non-boolean value is only logged and the
                ' rest of the configuration still applies.
                BUS_Interface.SPort.RtsEnable = CBool(GetRegKey("Software\Lordabex\AWS\Config", "RTSENABLED"))

            Catch ex
                WriteLog("5=" + ex.Message)
            End Try
            ' Option Compare Text makes these cases case-insensitive, so "N" also selects None;
            ' any other value leaves the port's parity unchanged.
            Select Case GetRegKey("Software\Lordabex\AWS\Config", "Parity")
                Case "n"
                    BUS_Interface.SPort.Parity = Parity.None
                Case "m"
                    BUS_Interface.SPort.Parity = Parity.Mark
                Case "s"
                    BUS_Interface.SPort.Parity = Parity.Space
                Case "o"
                    BUS_Interface.SPort.Parity = Parity.Odd
                Case "e"
                    BUS_Interface.SPort.Parity = Parity.Even
                Case Else
            End Select
            BUS_Interface.ProtocolID = GetRegKey("Software\Lordabex\AWS\Config", "ProtocolID")
            Try
                ' Module_Count is read through CA.GetConfigItem rather than GetRegKey; on failure
                ' the error is logged and the previous count stays.
                BUS_Interface.Module_Count = CA.GetConfigItem("Software\Lordabex\AWS\Config", "Module_Count")
            Catch ex
                WriteLog("3=" + ex.Message)
            End Try
            ' The string "1" converts implicitly to StopBits.One.
            BUS_Interface.SPort.StopBits = "1"

            Try
                ' Logs the settings as read again from the registry, not as actually applied to
                ' the port.
                WriteLog("COMPort:" & GetRegKey("Software\Lordabex\AWS\Config", "COMPort") &
                        " BaudRate:" & GetRegKey("Software\Lordabex\AWS\Config", "BaudRate") &
                        " Databits:" & GetRegKey("Software\Lordabex\AWS\Config", "Databits") &
                        " Parity:" & GetRegKey("Software\Lordabex\AWS\Config", "Parity") &
                        " ProtocolID:" & GetRegKey("Software\Lordabex\AWS\Config", "ProtocolID") &
                        "stWmocode:" & stWmocode)
            Catch ex
                WriteLog("2=" + ex.Message)
            End Try
        Catch ex


            MsgBox("1=" & ex.Message)
        End Try
        Try


            ' For ProtocolID 6 or 71 the port is not opened here, but Scan_BUS is still called.
            ' For other IDs, a failed Open goes to the outer catch and Scan_BUS is skipped.
            If GetRegKey("Software\Lordabex\AWS\Config", "ProtocolID") <> "6" And GetRegKey("Software\Lordabex\AWS\Config", "ProtocolID") <> "71" Then
                BUS_Interface.SPort.Open()
            End If

            ' btnScan stays disabled until near the end of the method, so it cannot be clicked
            ' again during the scan.
            btnScan.Enabled = False
            Try
                BUS_Interface.Scan_BUS()
            Catch ex
                MsgBox("BUS_Interface" & ex.Message)
            End Try
        Catch ex
            MsgBox("SPort.Open" & ex.Message)
        End Try

        Try
            With BUS_Interface

                ' When the scan finds no loggers, nothing is saved or shown, and the station keeps
                ' its stored modules.
                If .dataloggers.Count > 0 Then
                    Try
                        For sensor_i As Integer = 0 To BUS_Interface.dataloggers.Count - 1
                            temptbl.Rows.Add()
                            ' The ID is stWmocode, then a literal 0, then the logger index, read
                            ' as a number. With stWmocode 4075 and index 2, the text "407502"
                            ' gives 407502. From index 10 on, the ID gains a digit (4075010). The
                            ' sensor loop builds FK_LoggerModuleID with the same formula, and that
                            ' is what links sensors to modules.
                            temptbl.Rows(sensor_i)("LoggerModuleID") = Val(stWmocode.ToString & "0" & sensor_i.ToString)
                            temptbl.Rows(sensor_i)("LoggerModuleName") = BUS_Interface.dataloggers(sensor_i).Logger_Name
                            temptbl.Rows(sensor_i)("LoggerModuleModel") = BUS_Interface.dataloggers(sensor_i).Logger_Model
                            temptbl.Rows(sensor_i)("VendorName") = BUS_Interface.dataloggers(sensor_i).Logger_Vendor
                            temptbl.Rows(sensor_i)("SerialNumber") = BUS_Interface.dataloggers(sensor_i).Logger_SN
                            temptbl.Rows(sensor_i)("HardwareVersion") = BUS_Interface.dataloggers(sensor_i).HW_VER
                            temptbl.Rows(sensor_i)("SoftwareVersion") = BUS_Interface.dataloggers(sensor_i).SW_VER
                            temptbl.Rows(sensor_i)("ChannelNumber") = BUS_Interface.dataloggers(sensor_i).Logger_ChannelNo
                        Next
                        ' The old modules are cleared and the new ones saved only if every row
                        ' filled without error. If a row fails, both are skipped, but the grid
                        ' and the text file are still built from the partial table.
                        DatabaseLayer.ClearAllModulesByStation(False)
                        ' The clear runs first, so if DefineLoggerModules_For_Station throws, the
                        ' clear is not undone here.
                        DatabaseLayer.DefineLoggerModules_For_Station(temptbl, stWmocode, False)

                    Catch ex
                        MsgBox("define" & ex.Message)
                    End Try

                    Try
                        For sensor_i As Integer = 0 To temptbl.Rows.Count - 1

                            ' Rows are addressed by sensor_i. This matches because DGRDModules was
                            ' emptied before the scan.
                            DGRDModules.Rows.Add()
                            DGRDModules.Rows(sensor_i).Cells("LoggerModuleName").Value = temptbl.Rows(sensor_i)("LoggerModuleName").ToString
                            DGRDModules.Rows(sensor_i).Cells("LoggerModuleModel").Value = temptbl.Rows(sensor_i)("LoggerModuleModel").ToString
                            DGRDModules.Rows(sensor_i).Cells("VendorName").Value = temptbl.Rows(sensor_i)("VendorName").ToString
                            DGRDModules.Rows(sensor_i).Cells("SerialNumber").Value = temptbl.Rows(sensor_i)("SerialNumber").ToString
                            DGRDModules.Rows(sensor_i).Cells("HardwareVersion").Value = temptbl.Rows(sensor_i)("HardwareVersion").ToString
                            DGRDModules.Rows(sensor_i).Cells("SoftwareVersion").Value = temptbl.Rows(sensor_i)("SoftwareVersion").ToString
                            DGRDModules.Rows(sensor_i).Cells("ChannelNumber").Value = temptbl.Rows(sensor_i)("ChannelNumber").ToString
                            cmbModule.Items.Add(temptbl.Rows(sensor_i)("LoggerModuleName"))
                        Next
                        ' At least one row exists here, because the loop above adds each row
                        ' before filling it.
                        cmbModule.SelectedIndex = 0
                    Catch ex
                        MsgBox("define fill" & ex.Message)
                    End Try

                    Try

                        ' LoggingPath is joined directly to the file name, so it must end in a
                        ' path separator. FileMode.Create overwrites any earlier file for the same
                        ' station.
                        sw = New FileStream(GetRegKey("Software\Lordabex\AWS\Config", "LoggingPath") & "ConfigModule_" & stWmocode & ".txt", FileMode.Create, FileAccess.Write, FileShare.ReadWrite)

                        FileWriter = New StreamWriter(sw)

                        Try

                            ' Each field is padded with Space to 50 characters, giving fixed-width
                            ' columns. A value longer than 50 characters gives Space a negative
                            ' count, which raises an exception.
                            FileWriter.WriteLine("LoggerModuleName" & Space(50 - "LoggerModuleName".Length) &
                                                 "VendorName" & Space(50 - "VendorName".Length) &
                                                 "LoggerModuleModel" & Space(50 - "LoggerModuleModel".Length) &
                                                 "SerialNumber" & Space(50 - "SerialNumber".Length) &
                                                 "HardwareVersion" & Space(50 - "HardwareVersion".Length) &
                                                 "SoftwareVersion" & Space(50 - "SoftwareVersion".Length) &
                                                 "ChannelNumber" & Space(50 - "ChannelNumber".Length) &
                                                 "LoggerModuleID" & Space(50 - "LoggerModuleID".Length) &
                                                 "Wmocode" & Space(50 - "Wmocode".Length))
                            WriteLog("tblLoggerModules.Rows.Count" & temptbl.Rows.Count)
                            Try
                                For sensor_i As Integer = 0 To temptbl.Rows.Count - 1
                                    ' The log line joins the fields with no separator, so it is
                                    ' for reading by eye only.
                                    WriteLog(temptbl.Rows(sensor_i)("LoggerModuleName") & temptbl.Rows(sensor_i)("VendorName") & temptbl.Rows(sensor_i)("LoggerModuleModel") & temptbl.Rows(sensor_i)("SerialNumber") & temptbl.Rows(sensor_i)("HardwareVersion").ToString & temptbl.Rows(sensor_i)("SoftwareVersion").ToString & temptbl.Rows(sensor_i)("ChannelNumber").ToString & temptbl.Rows(sensor_i)("LoggerModuleID").ToString)

                                    ' Fields are written in the header's order, not the table's
                                    ' column order, and stWmocode fills the last column of every
                                    ' row.
                                    FileWriter.WriteLine(temptbl.Rows(sensor_i)("LoggerModuleName") & Space(50 - temptbl.Rows(sensor_i)("LoggerModuleName").ToString.Length) &
                                                         temptbl.Rows(sensor_i)("VendorName") & Space(50 - temptbl.Rows(sensor_i)("VendorName").ToString.Length) &
                                                         temptbl.Rows(sensor_i)("LoggerModuleModel").ToString & Space(50 - temptbl.Rows(sensor_i)("LoggerModuleModel").ToString.Length) &
                                                         temptbl.Rows(sensor_i)("SerialNumber").ToString & Space(50 - temptbl.Rows(sensor_i)("SerialNumber").ToString.Length) &
                                                         temptbl.Rows(sensor_i)("HardwareVersion").ToString & Space(50 - temptbl.Rows(sensor_i)("HardwareVersion").ToString.Length) &
                                                         temptbl.Rows(sensor_i)("SoftwareVersion").ToString & Space(50 - temptbl.Rows(sensor_i)("SoftwareVersion").ToString.Length) &
                                                         temptbl.Rows(sensor_i)("ChannelNumber").ToString & Space(50 - temptbl.Rows(sensor_i)("ChannelNumber").ToString.Length) &
                                                         temptbl.Rows(sensor_i)("LoggerModuleID").ToString & Space(50 - temptbl.Rows(sensor_i)("LoggerModuleID").ToString.Length) &
                                                         stWmocode.ToString & Space(50 - stWmocode.ToString.Length))
                                Next
                            Catch ex
                                ' A failing row stops the remaining rows, but the writer is still
                                ' flushed and closed below, so the earlier rows are kept.
                                WriteLog(" Export to text file module1" & ex.Message)
                            End Try
                            FileWriter.Flush()
                            ' Closing the StreamWriter also closes its FileStream, so the Dispose
                            ' that follows has nothing left to release.
                            FileWriter.Close()
                            sw.Dispose()
                        Catch ex
                            WriteLog(" Export to text file module2" & ex.Message)
                        End Try


                    Catch ex
                        WriteLog(" Export to text file module3" & ex.Message)
                    End Try
                    temptbl3.Clear()
                    ' Sensor rows are written straight from the scan; MeasurementUnit and the
                    ' joined columns used by DGRD arrive only after the database calls below.
                    temptbl3.Columns.Add("ChannelName")
                    temptbl3.Columns.Add("SensorAliasName")
                    temptbl3.Columns.Add("SensorValue")
                    temptbl3.Columns.Add("IsSendingAlarm")
                    temptbl3.Columns.Add("LastValueUpdatedDateTime")
                    temptbl3.Columns.Add("SensorTypeName")
                    temptbl3.Columns.Add("FK_LoggerModuleID")

                    Try
                        For moduleloop As Integer = 0 To BUS_Interface.dataloggers.Count - 1
                            For channel_number As Integer = 0 To BUS_Interface.dataloggers(moduleloop).Sensors.Count - 1
                                temptbl3.Rows.Add()

                                ' Each sensor is tied to its logger with the same ID formula as
                                ' LoggerModuleID, so the two formulas must stay in step.
                                temptbl3.Rows(sensor_row)("FK_LoggerModuleID") = Val(stWmocode.ToString & "0" & moduleloop.ToString)
                                temptbl3.Rows(sensor_row)("SensorTypeName") = "NA"

                                ' The timestamp is stored as text in year/month/day 24-hour form,
                                ' taken when the row is built.
                                temptbl3.Rows(sensor_row)("LastValueUpdatedDateTime") = Format(Now, "yyyy/MM/dd HH:mm:ss")
                                temptbl3.Rows(sensor_row)("SensorValue") = BUS_Interface.dataloggers(moduleloop).Sensors(channel_number).Sensor_Value
                                ' Alias, type and alarm flag get fixed placeholder values; SenType
                                ' is not made read-only in DGRD, so the type can be changed there.
                                temptbl3.Rows(sensor_row)("SensorAliasName") = "?"
                                temptbl3.Rows(sensor_row)("ChannelName") = BUS_Interface.dataloggers(moduleloop).Sensors(channel_number).Sensor_Name
                                temptbl3.Rows(sensor_row)("IsSendingAlarm") = 0

                                ' The index is increased after filling, so it always equals the
                                ' rows added: two loggers with 3 and 4 sensors end at 7.
                                sensor_row = sensor_row + 1
                                WriteLog("ChannelName in dataloggers " & channel_number & "=" & BUS_Interface.dataloggers(moduleloop).Sensors(channel_number).Sensor_Name)
                            Next
                        Next
                    Catch ex
                        WriteLog("tblSensors1" & ex.Message)
                    End Try
                    ' Logging the counter next to the table's own names below lets the two be
                    ' compared if a sensor loop stopped early.
                    WriteLog("row_counter=" & sensor_row)
                    Try
                        For sensor_i As Integer = 0 To temptbl3.Rows.Count - 1
                            WriteLog("ChannelName in tblSensors " & sensor_i & "=" & temptbl3.Rows(sensor_i)("ChannelName"))
                        Next
                    Catch ex
                        WriteLog("tblSensors2" & ex.Message)
                    End Try

                    Try
                        ' A failed save is only logged; the table is still reused for the lookups
                        ' that follow.
                        DatabaseLayer.Save_Sensors_Of_Station(temptbl3)
                    Catch ex
                        WriteLog("tblSensors3" & ex.Message)
                    End Try
                    Try

                        ' temptbl3 is reused. The loop below reads SensorTypeName and
                        ' MeasurementUnit from it, so this call must leave the type list in the
                        ' table; SenType and SenUnit get one item per row.
                        DatabaseLayer.GetSensorTypeList(temptbl3, True, 900)
                        SenType.Items.Clear()
                        SenUnit.Items.Clear()
                        For sensor_i As Integer = 0 To temptbl3.Rows.Count - 1
                            SenType.Items.Add(temptbl3.Rows(sensor_i)("SensorTypeName"))
                            SenUnit.Items.Add(temptbl3.Rows(sensor_i)("MeasurementUnit"))
                        Next

                        ' Reloads the table with the station's stored sensors. Its joined columns
                        ' (ID, owner name, unit) fill DGRD, so the grid shows what the database
                        ' holds rather than the raw scan data.
                        DatabaseLayer.GetSensors_Of_Staion(temptbl3, stWmocode)

                        For sensor_i As Integer = 0 To temptbl3.Rows.Count - 1

                            DGRD.Rows.Add()
                            DGRD.Rows(sensor_i).Cells("SenID").Value = temptbl3.Rows(sensor_i)("JoinSensorType_LoggerModuleID")
                            DGRD.Rows(sensor_i).Cells("SenOwner").Value = temptbl3.Rows(sensor_i)("LoggerModuleName")
                            DGRD.Rows(sensor_i).Cells("SenName").Value = temptbl3.Rows(sensor_i)("ChannelName")
                            DGRD.Rows(sensor_i).Cells("SenType").Value = temptbl3.Rows(sensor_i)("SensorTypeName")

                            DGRD.Rows(sensor_i).Cells("SenValue").Value = temptbl3.Rows(sensor_i)("SensorValue")
                            DGRD.Rows(sensor_i).Cells("SenUnit").Value = temptbl3.Rows(sensor_i)("MeasurementUnit")
                        Next
                    Catch ex
                        MsgBox("2" & ex.Message)
                    End Try

                End If
            End With
        Catch ex
            ' Reached only if something outside the inner Try blocks fails while reading the scan
            ' result; it names the configured port.
            MsgBox("Opening Port (" & BUS_Interface.SPort.PortName & "):" & ex.Message)

        End Try

        ' The port is closed on every path past the confirmations, whether or not it was opened.
        BUS_Interface.SPort.Close()
        ' The listed columns are locked; SenType is the only column this method leaves editable.
        DGRD.Columns("SenID").ReadOnly = True
        DGRD.Columns("SenOwner").ReadOnly = True
        DGRD.Columns("SenName").ReadOnly = True
        DGRD.Columns("SenUnit").ReadOnly = True
        DGRD.Columns("SenValue").ReadOnly = True
        DGRD.Columns("AliasName").ReadOnly = True

        btnScan.Enabled = True
        btnNext.Enabled = True

        ' The information message appears only when DGRD received at least one sensor row.
        If DGRD.Rows.Count = 0 Then
        Else
            MsgBox(GetMsgByCode_Lang("_0561", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)
        End If

        ' The blink timer starts on every path past the confirmations, including scans that found
        ' nothing.
        tmrBlinkButton1.Enabled = True
    End Sub

#End Region



End Class
