' Scans the field bus for data loggers and makes the station's stored modules and sensors match
' what answered. The port settings come from the registry, and two named Windows services are
' stopped before the port is used. Found loggers are written to the database, shown in the module
' grid and exported to a fixed-width text file. Their sensors are then saved and reloaded for the
' sensor grid. Option Compare Text makes the string tests below ignore case, so a stored parity of
' "N" matches Case "n" and protocol "6" is compared without regard to case.
Option Compare Text

Imports System.ComponentModel
Imports System.IO
Imports System.ServiceProcess
Partial Public Class frmChannelsSettingEXT
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every exception inside is caught and shown or logged, so control always reaches the cleanup
    ''' at the end once both questions are answered Yes. A failed step still lets the later steps
    ''' run with whatever state it left.
    ''' </summary>
    Private Sub btnScan_Click(sender As Object, e As EventArgs) Handles btnScan.Click
        ' The Next button is enabled and the blink interval set before the confirmations, so this
        ' happens even when the user answers No.
        btnNext.Enabled = True
        tmrBlinkButton1.Interval = 1000
        Dim fileName As String
        Dim tblmodules As New DataTable
        Dim Sensors As New System.Data.DataTable
        Dim resulte As Long
        Dim resultv As Long
        Dim row_counter As Long
        Dim SVC As ServiceController

        row_counter = 0
        resulte = 0
        resultv = 0

        fileName = My.Application.Info.DirectoryPath

        Try
            ' The sound file sits in the application folder; if it is missing or cannot play, the
            ' error is ignored and the scan continues.
            Dim Path As String = fileName + "\" + "alarm.wav".ToString()
            My.Computer.Audio.Play(Path)
        Catch ex As Exception

        End Try

        ' Two Yes/No questions guard the scan. A No to either one exits before any service,
        ' registry value or grid is touched.
        resulte = MsgBox(GetMsgByCode_Lang("_0066", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Question + MsgBoxStyle.YesNo)
        If resulte = vbNo Then Exit Sub

        resultv = MsgBox(GetMsgByCode_Lang("_0067", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Question + MsgBoxStyle.YesNo)
        If resultv = vbNo Then
            Exit Sub

        Else

            ' This shared form flag is set as soon as the user confirms, before anything below can
            ' fail.
            flagchange = True

            Try
                SetRegKey("Software\Lordabex\AWS\Config\Ext", "ManualInpit", False)
            Catch ex As Exception

            End Try

            Try
                ' Both services are stopped the same way: only when found and running, with any
                ' failure ignored. ServiceController.Stop only requests the stop and does not wait
                ' for it. Refresh reloads the status that the object caches.
                SVC = FindService("WatchDogService")
                If Not (SVC Is Nothing) Then
                    If SVC.Status = ServiceControllerStatus.Running Then
                        SVC.Stop()
                        SVC.Refresh()
                    End If
                End If
            Catch ex As Exception

            End Try

            Try
                SVC = FindService("AWS Main Service Ext.")
                If Not (SVC Is Nothing) Then
                    If SVC.Status = ServiceControllerStatus.Running Then
                        SVC.Stop()
                        SVC.Refresh()
                    End If
                End If
            Catch ex As Exception

            End Try

            ' This pause separates the stop requests from opening the serial port further down.
            delay(10000)

            Try
                ' Columns.Add with only a name makes String columns, so every value stored below,
                ' including the numeric ID, is held as text.
                tblmodules.Clear()
                tblmodules.Columns.Add("LoggerModuleID")
                tblmodules.Columns.Add("LoggerModuleName")
                tblmodules.Columns.Add("LoggerModuleModel")
                tblmodules.Columns.Add("VendorName")
                tblmodules.Columns.Add("SerialNumber")
                tblmodules.Columns.Add("HardwareVersion")
                tblmodules.Columns.Add("SoftwareVersion")
                tblmodules.Columns.Add("ChannelNumber")
            Catch ex As Exception
                MsgBox("3" + ex.Message)
            End Try

            Try
                ' Both grids are emptied before the scan, so if no logger is found they stay
                ' empty.
                DGRDModules.Rows.Clear()
                DGRD.Rows.Clear()
            Catch ex As Exception

            End Try

            Try


                ' The registry strings are converted implicitly to the port's numeric properties.
                ' If one fails, the outer catch shows "1=" and the settings after it are not
                ' applied. The scan still goes ahead with the port as it stands.
                BUS_Interface.SPort.PortName = GetRegKey("Software\Lordabex\AWS\Config\Ext", "COMPort")
                BUS_Interface.SPort.BaudRate = GetRegKey("Software\Lordabex\AWS\Config\Ext", "BaudRate")
                BUS_Interface.SPort.DataBits = GetRegKey("Software\Lordabex\AWS\Config\Ext", "Databits")


                Try
                    ' RTS has its own catch, so a missing or bad value is only logged and the
                    ' remaining settings are still applied.
                    BUS_Interface.SPort.RtsEnable = GetRegKey("Software\Lordabex\AWS\Config\Ext", "RTSENABLED")
                Catch ex As Exception
                    WriteLog_ConfigExt("5=" + ex.Message)

                End Try
                ' A parity value other than the five letters matches no case and leaves the port's
                ' current parity unchanged.
                Select Case GetRegKey("Software\Lordabex\AWS\Config\Ext", "Parity")

                    Case "n"

                        BUS_Interface.SPort.Parity = IO.Ports.Parity.None

                    Case "m"
                        BUS_Interface.SPort.Parity = IO.Ports.Parity.Mark

                    Case "s"
                        BUS_Interface.SPort.Parity = IO.Ports.Parity.Space

                    Case "o"
                        BUS_Interface.SPort.Parity = IO.Ports.Parity.Odd

                    Case "e"
                        BUS_Interface.SPort.Parity = IO.Ports.Parity.Even

                End Select

                BUS_Interface.ProtocolID = GetRegKey("Software\Lordabex\AWS\Config\Ext", "ProtocolID")



                Try
                    ' A failure here is only logged, and Module_Count keeps its previous value.
                    BUS_Interface.Module_Count = CA.GetConfigItem("Software\Lordabex\AWS\Config\Ext", "Module_Count")
                Catch ex As Exception
                    WriteLog_ConfigExt("3=" + ex.Message)

                End Try


                ' The string converts to the StopBits enum through its numeric value, and 1 is
                ' StopBits.One.
                BUS_Interface.SPort.StopBits = "1"
                Try
                    WriteLog_ConfigExt("COMPort:" & GetRegKey("Software\Lordabex\AWS\Config\Ext", "COMPort") & " BaudRate:" & GetRegKey("Software\Lordabex\AWS\Config\Ext", "BaudRate") & " Databits:" & GetRegKey("Software\Lordabex\AWS\Config\Ext", "Databits") & " Parity:" & GetRegKey("Software\Lordabex\AWS\Config\Ext", "Parity") & " ProtocolID:" & GetRegKey("Software\Lordabex\AWS\Config\Ext", "ProtocolID") & "stWmocode:" & stWmocode)
                Catch ex As Exception
                    WriteLog_ConfigExt("2=" + ex.Message)
                End Try
            Catch ex As Exception
                MsgBox("1=" + ex.Message)
            End Try

            Try
                ' The port is opened for every protocol except 6, 71, 72 and 73; for those four,
                ' Scan_BUS runs with the port still closed. Because VB's And does not
                ' short-circuit, the registry is read four times.
                If GetRegKey("Software\Lordabex\AWS\Config\Ext", "ProtocolID") <> "6" And GetRegKey("Software\Lordabex\AWS\Config\Ext", "ProtocolID") <> "71" And GetRegKey("Software\Lordabex\AWS\Config\Ext", "ProtocolID") <> "72" And GetRegKey("Software\Lordabex\AWS\Config\Ext", "ProtocolID") <> "73" Then

                    BUS_Interface.SPort.Open()
                End If
                WriteLog("step11")
                ' Scan stays disabled until the end of the handler, which re-enables it on every
                ' path that gets there.
                btnScan.Enabled = False
                Try
                    ' A scan error is shown, but execution still goes on to read whatever
                    ' dataloggers holds.
                    BUS_Interface.Scan_BUS()
                Catch ex As Exception
                    MsgBox("BUS_Interface" + ex.Message)
                End Try
            Catch ex As Exception
                MsgBox("SPort.Open" + ex.Message)
            End Try
            WriteLog("step12")
            Try
                With BUS_Interface
                    ' Existing modules are cleared only once loggers were found and listed. If no
                    ' logger answers, the station keeps its modules and the grids stay empty.
                    If .dataloggers.Count > 0 Then
                        Try
                            For I As Integer = 0 To .dataloggers.Count - 1
                                tblmodules.Rows.Add()
                                tblmodules.Rows(I)("LoggerModuleID") = Val(stWmocode.ToString & (I + 50).ToString)
                                tblmodules.Rows(I)("LoggerModuleName") = .dataloggers(I).Logger_Name
                                tblmodules.Rows(I)("LoggerModuleModel") = .dataloggers(I).Logger_Model
                                tblmodules.Rows(I)("VendorName") = .dataloggers(I).Logger_Vendor
                                tblmodules.Rows(I)("SerialNumber") = .dataloggers(I).Logger_SN
                                tblmodules.Rows(I)("HardwareVersion") = .dataloggers(I).HW_VER
                                tblmodules.Rows(I)("SoftwareVersion") = .dataloggers(I).SW_VER
                                tblmodules.Rows(I)("ChannelNumber") = .dataloggers(I).Logger_ChannelNo
                            Next
                            WriteLog("step13")

                            ' Clearing and defining share one Try. If defining throws after the
                            ' clear has run, the station is left with no modules and only the
                            ' "define" message is shown.
                            DatabaseLayer.ClearAllModulesByStation(True)
                            DatabaseLayer.DefineLoggerModules_For_Station(tblmodules, stWmocode, True)

                        Catch ex As Exception
                            MsgBox("define" + ex.Message)
                        End Try

                        Try
                            ' Grid rows are addressed by the same index as the table. This relies
                            ' on DGRDModules having been emptied above, so that row index equals
                            ' table index.
                            For index = 0 To tblmodules.Rows.Count - 1
                                DGRDModules.Rows.Add()
                                DGRDModules.Rows(index).Cells("LoggerModuleName").Value = tblmodules.Rows(index)("LoggerModuleName").ToString()
                                DGRDModules.Rows(index).Cells("LoggerModuleModel").Value = tblmodules.Rows(index)("LoggerModuleModel").ToString()
                                DGRDModules.Rows(index).Cells("VendorName").Value = tblmodules.Rows(index)("VendorName").ToString()
                                DGRDModules.Rows(index).Cells("SerialNumber").Value = tblmodules.Rows(index)("SerialNumber").ToString()
                                DGRDModules.Rows(index).Cells("HardwareVersion").Value = tblmodules.Rows(index)("HardwareVersion").ToString()
                                DGRDModules.Rows(index).Cells("SoftwareVersion").Value = tblmodules.Rows(index)("SoftwareVersion").ToString()
                                DGRDModules.Rows(index).Cells("ChannelNumber").Value = tblmodules.Rows(index)("ChannelNumber").ToString()

                            Next

                        Catch ex As Exception

                            MsgBox("define fill" + ex.Message)

                        End Try
                        Dim tblmdl As New System.Data.DataTable

                        Try
                            ' The export reads all modules back from the database. If this read
                            ' fails, tblmdl stays empty and the file holds only the header line.
                            DatabaseLayer.usp_tblLoggerModules_SelectAll(tblmdl)
                        Catch ex As Exception

                        End Try

                        Dim fs As FileStream
                        Dim sw As StreamWriter

                        Try
                            ' LoggingPath is joined directly to the file name, so it must end with
                            ' a separator. For example, "D:\Logs\" gives
                            ' "D:\Logs\ConfigModule_40754.txt". FileMode.Create replaces any
                            ' earlier export for the station.
                            fs = New FileStream(GetRegKey("Software\Lordabex\AWS\Config\Ext", "LoggingPath") & "ConfigModule_" & stWmocode & ".txt", FileMode.Create, FileAccess.Write, FileShare.ReadWrite)
                            sw = New StreamWriter(fs)
                            Try
                                ' Each field is padded with spaces to 50 characters. A value
                                ' longer than 50 gives Space a negative count, which throws. The
                                ' catch after the loop then ends the export at that row.
                                sw.WriteLine("LoggerModuleName" + Space(50 - "LoggerModuleName".Length) + "VendorName" + Space(50 - "VendorName".Length) + "LoggerModuleModel" + Space(50 - "LoggerModuleModel".Length) + "SerialNumber" + Space(50 - "SerialNumber".Length) + "HardwareVersion" + Space(50 - "HardwareVersion".Length) + "SoftwareVersion" + Space(50 - "SoftwareVersion".Length) + "ChannelNumber" + Space(50 - "ChannelNumber".Length) + "LoggerModuleID" + Space(50 - "LoggerModuleID".Length) + "Wmocode" + Space(50 - "Wmocode".Length))
                                WriteLog_ConfigExt("tblmdl.Rows.Count" & tblmdl.Rows.Count)
                                Try


                                    For i = 0 To tblmdl.Rows.Count - 1
                                        WriteLog_ConfigExt(tblmdl.Rows(i)("LoggerModuleName") & tblmdl.Rows(i)("VendorName") & tblmdl.Rows(i)("LoggerModuleModel") & tblmdl.Rows(i)("SerialNumber") & tblmdl.Rows(i)("HardwareVersion").ToString & tblmdl.Rows(i)("SoftwareVersion").ToString & tblmdl.Rows(i)("ChannelNumber").ToString & tblmdl.Rows(i)("LoggerModuleID").ToString)
                                        sw.WriteLine(tblmdl.Rows(i)("LoggerModuleName") & Space(50 - tblmdl.Rows(i)("LoggerModuleName").ToString.Length) & tblmdl.Rows(i)("VendorName") & Space(50 - tblmdl.Rows(i)("VendorName").ToString.Length) & tblmdl.Rows(i)("LoggerModuleModel").ToString & Space(50 - tblmdl.Rows(i)("LoggerModuleModel").ToString.Length) & tblmdl.Rows(i)("SerialNumber").ToString & Space(50 - tblmdl.Rows(i)("SerialNumber").ToString.Length) & tblmdl.Rows(i)("HardwareVersion").ToString & Space(50 - tblmdl.Rows(i)("HardwareVersion").ToString.Length) & tblmdl.Rows(i)("SoftwareVersion").ToString & Space(50 - tblmdl.Rows(i)("SoftwareVersion").ToString.Length) & tblmdl.Rows(i)("ChannelNumber").ToString & Space(50 - tblmdl.Rows(i)("ChannelNumber").ToString.Length) & tblmdl.Rows(i)("LoggerModuleID").ToString & Space(50 - tblmdl.Rows(i)("LoggerModuleID").ToString.Length) & stWmocode.ToString & Space(50 - stWmocode.ToString.Length))
                                    Next
                                Catch ex As Exception
                                    WriteLog_ConfigExt(" Export to text file module1" + ex.Message)

                                End Try
                                ' The writer is closed here only when the header and the loop's
                                ' own catch let control reach this point.
                                sw.Flush()
                                sw.Close()
                                fs.Dispose()

                            Catch ex As Exception
                                WriteLog_ConfigExt(" Export to text file module2" + ex.Message)

                            End Try

                        Catch ex As Exception
                            WriteLog_ConfigExt(" Export to text file module3" + ex.Message)

                        End Try

                        ' Sensor rows are built from the scan results in memory, not from the
                        ' database.
                        Sensors.Clear()
                        Sensors.Columns.Add("ChannelName")
                        Sensors.Columns.Add("SensorAliasName")
                        Sensors.Columns.Add("SensorValue")
                        Sensors.Columns.Add("IsSendingAlarm")
                        Sensors.Columns.Add("LastValueUpdatedDateTime")
                        Sensors.Columns.Add("SensorTypeName")
                        Sensors.Columns.Add("FK_LoggerModuleID")

                        Try
                            ' row_counter runs across all loggers. It always indexes the row just
                            ' added, whichever logger it belongs to; with 3 sensors on logger 0
                            ' and 2 on logger 1, the rows are 0 to 4.
                            For J = 0 To .dataloggers.Count - 1

                                For i = 0 To .dataloggers(J).Sensors.Count - 1
                                    Sensors.Rows.Add()

                                    ' The logger index J rebuilds the same ID given to that
                                    ' logger's module row.
                                    Sensors.Rows(row_counter)("FK_LoggerModuleID") = Val(stWmocode.ToString & (J + 50).ToString)
                                    Sensors.Rows(row_counter)("SensorTypeName") = "NA"
                                    ' Fixed placeholders fill the fields the scan does not report:
                                    ' type "NA", alias "?" and no alarm.
                                    Sensors.Rows(row_counter)("LastValueUpdatedDateTime") = Format(Now(), "yyyy/MM/dd HH:mm:ss")
                                    Sensors.Rows(row_counter)("SensorValue") = .dataloggers(J).Sensors(i).Sensor_Value
                                    Sensors.Rows(row_counter)("SensorAliasName") = "?"
                                    Sensors.Rows(row_counter)("ChannelName") = .dataloggers(J).Sensors(i).Sensor_Name
                                    Sensors.Rows(row_counter)("IsSendingAlarm") = 0

                                    row_counter += 1
                                    WriteLog_ConfigExt("ChannelName in dataloggers " & i & "=" & .dataloggers(J).Sensors(i).Sensor_Name)
                                Next
                            Next
                        Catch ex As Exception
                            WriteLog_ConfigExt("tblSensors1" + ex.Message)

                        End Try

                        WriteLog_ConfigExt("row_counter=" & row_counter)
                        Try
                            For J = 0 To Sensors.Rows.Count - 1
                                WriteLog_ConfigExt("ChannelName in tblSensors " & J & "=" & Sensors.Rows(J)("ChannelName"))

                            Next
                        Catch ex As Exception
                            WriteLog_ConfigExt("tblSensors2" + ex.Message)

                        End Try

                        Try

                            ' A save failure is only logged; the reload below still shows what the
                            ' database holds.
                            DatabaseLayer.Save_Sensors_Of_Station(Sensors)

                        Catch ex As Exception
                            WriteLog_ConfigExt("tblSensors3" + ex.Message)

                        End Try

                        Try
                            ' The Sensors table is reused. After this call its rows are read as
                            ' sensor types with a MeasurementUnit column. These fill the type and
                            ' unit item lists before the table is reloaded with the station's
                            ' sensors.
                            DatabaseLayer.GetSensorTypeList(Sensors, True, 900)

                            SenType.Items.Clear()
                            SenUnit.Items.Clear()
                            For i = 0 To Sensors.Rows.Count - 1
                                SenType.Items.Add(Sensors.Rows(i)("SensorTypeName"))
                                SenUnit.Items.Add(Sensors.Rows(i)("MeasurementUnit"))
                            Next

                            ' The sensor grid is filled from this database reload, not from the
                            ' rows built above. That gives each row its joined ID and owning
                            ' module name.
                            DatabaseLayer.usp_GetSensorsOfStation_ByMainExt(Sensors, stWmocode, True)
                            For index = 0 To Sensors.Rows.Count - 1

                                DGRD.Rows.Add()

                                DGRD.Rows(index).Cells("SenID").Value = Sensors.Rows(index)("JoinSensorType_LoggerModuleID")

                                DGRD.Rows(index).Cells("SenOwner").Value = Sensors.Rows(index)("LoggerModuleName")

                                DGRD.Rows(index).Cells("SenName").Value = Sensors.Rows(index)("ChannelName")
                                DGRD.Rows(index).Cells("SenType").Value = Sensors.Rows(index)("SensorTypeName")
                                DGRD.Rows(index).Cells("SenValue").Value = Sensors.Rows(index)("SensorValue")
                                DGRD.Rows(index).Cells("SenUnit").Value = Sensors.Rows(index)("MeasurementUnit")
                            Next
                        Catch ex As Exception
                            MsgBox("2" + ex.Message)
                        End Try


                    End If
                End With
            Catch ex As Exception
                ' Any error not caught inside this block lands here, whatever its cause, and is
                ' reported with the port name.
                MsgBox("Opening Port (" + BUS_Interface.SPort.PortName + "):" & ex.Message)
            End Try
            ' The port is closed on every path, including the protocols for which it was never
            ' opened.
            BUS_Interface.SPort.Close()
            ' Disables editing of the senID, senOwner, senName, senUnit, senValue, and aliasName columns
            DGRD.Columns("SenID").ReadOnly = True
            DGRD.Columns("SenOwner").ReadOnly = True
            DGRD.Columns("SenName").ReadOnly = True
            DGRD.Columns("SenUnit").ReadOnly = True
            DGRD.Columns("SenValue").ReadOnly = True
            DGRD.Columns("AliasName").ReadOnly = True

            btnScan.Enabled = True

            btnNext.Enabled = True
            ' The completion message appears only when the sensor grid has rows; an empty result
            ' ends silently.
            If DGRD.Rows.Count = 0 Then
            Else
                MsgBox(GetMsgByCode_Lang("_0561", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)
            End If
            ' The blink timer starts with the one-second interval set at the top of the handler.
            tmrBlinkButton1.Enabled = True

        End If
    End Sub

End Class
