' Scans the device bus for sensor names and fills the channel-name combo box with them, and
' relabels the form from English or Farsi resources. The scan handler stops the running service,
' if one is found, so it can use the serial port. It then sets up the shared BUS_Interface.SPort
' from registry settings, opens the port for most protocols and runs Scan_BUS. Finally it lists
' each datalogger's sensor names and closes the port. Option Compare Text makes the string matches
' below case-insensitive.
Option Compare Text
Imports System.IO.Ports
Imports Microsoft.Win32
Imports System.ServiceProcess

Partial Public Class frmChannelsSetting
    Inherits System.Windows.Forms.Form

    Private Sub btnScanChannelName_Click(sender As System.Object, e As System.EventArgs) Handles btnScanChannelName.Click
        ' A modal information message, looked up by code in the configured language, comes first,
        ' so nothing else happens until the user dismisses it.
        MsgBox(GetMsgByCode_Lang("_0559", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)
        Try
            ' If the service cannot be found or stopped, the empty Catch hides the error and the
            ' scan still goes ahead.
            Dim sc2 As ServiceController = FindService("AWS Main Service")
            If Not sc2 Is Nothing Then
                If sc2.Status = ServiceProcess.ServiceControllerStatus.Running Then
                    ' Stop only requests the stop and returns. WaitForStatus blocks until the
                    ' Stopped state is reached before the port is set up, and Refresh updates the cached Status.
                    sc2.Stop()
                    sc2.WaitForStatus(ServiceProcess.ServiceControllerStatus.Stopped)
                    sc2.Refresh()

                End If
            End If
        Catch ex As Exception
        End Try
        Try


            ' Any exception in this setup block jumps to the outer Catch, which shows a "1="
            ' message and skips the remaining settings. The open and scan blocks below still run
            ' afterwards.
            BUS_Interface.SPort.PortName = GetRegKey("Software\Lordabex\AWS\Config", "COMPort")
            BUS_Interface.SPort.BaudRate = GetRegKey("Software\Lordabex\AWS\Config", "BaudRate")
            BUS_Interface.SPort.DataBits = GetRegKey("Software\Lordabex\AWS\Config", "Databits")
            Try
                ' Has its own Try, so a bad RTS value is only logged as "5=" and does not abort
                ' the rest of the port setup.
                BUS_Interface.SPort.RtsEnable = GetRegKey("Software\Lordabex\AWS\Config", "RTSENABLED")

            Catch ex As Exception
                WriteLog("5=" & ex.Message)
            End Try

            ' Because of Option Compare Text, "N" matches "n" just as "E" gives Even. Any other
            ' value leaves Parity as it was before this handler ran.
            Select Case GetRegKey("Software\Lordabex\AWS\Config", "Parity")

                Case "n"
                    BUS_Interface.SPort.Parity = System.IO.Ports.Parity.None
                Case "m"
                    BUS_Interface.SPort.Parity = System.IO.Ports.Parity.Mark
                Case "s"
                    BUS_Interface.SPort.Parity = System.IO.Ports.Parity.Space
                Case "o"
                    BUS_Interface.SPort.Parity = System.IO.Ports.Parity.Odd
                Case "e"
                    BUS_Interface.SPort.Parity = System.IO.Ports.Parity.Even
            End Select
            ' CLng throws on a non-numeric value, which jumps to the outer Catch and skips
            ' Module_Count and StopBits.
            BUS_Interface.ProtocolID = CLng(GetRegKey("Software\Lordabex\AWS\Config", "ProtocolID"))
            Try
                ' A failure reading the module count is only logged as "3=", so the stop-bit
                ' setting and the logging below still run.
                BUS_Interface.Module_Count = CLng(CA.GetConfigItem("Software\Lordabex\AWS\Config", "Module_Count"))
            Catch ex As Exception
                WriteLog("3=" & ex.Message)
            End Try

            ' CInt("1") is 1, which maps to StopBits.One. Stop bits are fixed here and are never
            ' read from the registry.
            BUS_Interface.SPort.StopBits = CInt("1")
            Try
                ' Logs the registry values read again, not the port's actual properties. stWmocode
                ' is appended with no space before its label.
                WriteLog("COMPort:" & GetRegKey("Software\Lordabex\AWS\Config", "COMPort") & " BaudRate:" & GetRegKey("Software\Lordabex\AWS\Config", "BaudRate") & " Databits:" & GetRegKey("Software\Lordabex\AWS\Config", "Databits") & " Parity:" & GetRegKey("Software\Lordabex\AWS\Config", "Parity") & " ProtocolID:" & GetRegKey("Software\Lordabex\AWS\Config", "ProtocolID") & "stWmocode:" & stWmocode)

            Catch ex As Exception
                WriteLog("2=" & ex.Message)
            End Try

        Catch ex As Exception
            MsgBox("1=" & ex.Message)
        End Try

        Try

            ' The port is opened only when ProtocolID is neither "6" nor "71". For those two,
            ' Scan_BUS runs without this method opening the port. This is a plain string
            ' comparison, so "06" does not equal "6" and would open the port.
            If GetRegKey("Software\Lordabex\AWS\Config", "ProtocolID") <> "6" And GetRegKey("Software\Lordabex\AWS\Config", "ProtocolID") <> "71" Then
                ' If Open throws, control goes to the outer Catch with an "SPort.Open" message,
                ' and Scan_BUS is skipped entirely.
                BUS_Interface.SPort.Open()
            End If
            Try
                ' A scan failure gets its own message. The combo box is still rebuilt from
                ' whatever dataloggers BUS_Interface holds.
                BUS_Interface.Scan_BUS()

            Catch ex As Exception
                MsgBox("BUS_Interface" & ex.Message)
            End Try
        Catch ex As Exception
            MsgBox("SPort.Open" & ex.Message)
        End Try
        Try

            ' Clearing first stops repeated scans from piling up items.
            cmbchannelName.Text = ""
            cmbchannelName.Items.Clear()
            With BUS_Interface
                If .dataloggers.Count > 0 Then
                    Try
                        ' Adds sensor names logger by logger, in order. The same name on two
                        ' loggers appears twice. An error part-way through is logged and leaves
                        ' the items added so far.
                        For x As Integer = 0 To .dataloggers.Count - 1
                            For Y As Integer = 0 To .dataloggers(x).Sensors.Count - 1

                                cmbchannelName.Items.Add(.dataloggers(x).Sensors(Y).Sensor_Name)

                            Next
                        Next

                    Catch ex As Exception
                        WriteLog("tblchannel1" & ex.Message)

                    End Try
                End If
            End With
            ' With no items this throws ArgumentOutOfRangeException, which is logged as
            ' "tblchannel" and leaves the combo box empty.
            cmbchannelName.SelectedIndex = 0

        Catch ex As Exception
            WriteLog("tblchannel" & ex.Message)
        End Try
        Try
            ' Closes the port after the list is built, whether or not the scan succeeded. Any
            ' error on close is ignored.
            BUS_Interface.SPort.Close()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Applies English resource strings to the buttons, labels, group boxes and grid column
    ''' headers. Everything sits in one Try, so if any assignment throws, the remaining captions are
    ''' left unchanged and no error is reported.
    ''' </summary>
    Private Sub setToEnglish()
        Try
            btnReadFromConfig.Text = My.Resources.RsrcfrmChannelsSettingEng.btnReadFromConfig
            Me.Text = My.Resources.RsrcfrmChannelsSettingEng.text
            GroupBox2.Text = My.Resources.RsrcfrmChannelsSettingEng.GroupBox2
            GroupBox1.Text = My.Resources.RsrcfrmChannelsSettingEng.GroupBox1
            GroupBox3.Text = My.Resources.RsrcfrmChannelsSettingEng.GroupBox3

            btnScan.Text = My.Resources.RsrcfrmChannelsSettingEng.btnScan
            btnSensorUpdate.Text = My.Resources.RsrcfrmChannelsSettingEng.btnSensorUpdate
            btnSensorDel.Text = My.Resources.RsrcfrmChannelsSettingEng.btnSensorDel
            btnNext.Text = My.Resources.RsrcfrmChannelsSettingEng.btnNext
            ' Each control's text comes from the resource entry of the same name. Adding a
            ' captioned control means adding an entry here, in setToFarsi and in both resource
            ' sets.
            btn.Text = My.Resources.RsrcfrmChannelsSettingEng.btn


            Label9.Text = My.Resources.RsrcfrmChannelsSettingEng.Label9
            chbxManualInpit.Text = My.Resources.RsrcfrmChannelsSettingEng.chbxManualInpit
            Label1.Text = My.Resources.RsrcfrmChannelsSettingEng.Label1
            Label3.Text = My.Resources.RsrcfrmChannelsSettingEng.Label3
            Label2.Text = My.Resources.RsrcfrmChannelsSettingEng.Label2
            Label4.Text = My.Resources.RsrcfrmChannelsSettingEng.Label4
            Label11.Text = My.Resources.RsrcfrmChannelsSettingEng.Label11
            Label7.Text = My.Resources.RsrcfrmChannelsSettingEng.Label7
            Label8.Text = My.Resources.RsrcfrmChannelsSettingEng.Label8
            btnRange.Text = My.Resources.RsrcfrmChannelsSettingEng.btnRange
            btnAddformula.Text = My.Resources.RsrcfrmChannelsSettingEng.btnAddformula
            btnIitielize.Text = My.Resources.RsrcfrmChannelsSettingEng.btnIitielize
            btnEvaluate.Text = My.Resources.RsrcfrmChannelsSettingEng.btnEvaluate
            btnAddVirtual.Text = My.Resources.RsrcfrmChannelsSettingEng.btnAddVirtual
            Button1.Text = My.Resources.RsrcfrmChannelsSettingEng.Button1
            btnCancel.Text = My.Resources.RsrcfrmChannelsSettingEng.btnCancel
            btnScanChannelName.Text = My.Resources.RsrcfrmChannelsSettingEng.btnScanChannelName


            ' Grid columns are found by their Name. Renaming a column in the grid means updating
            ' the strings here and in setToFarsi, or the assignments from that point on fail
            ' silently.
            DGRDModules.Columns("LoggerModuleName").HeaderText = My.Resources.RsrcfrmChannelsSettingEng.LoggerModuleName
            DGRDModules.Columns("LoggerModuleModel").HeaderText = My.Resources.RsrcfrmChannelsSettingEng.LoggerModuleModel
            DGRDModules.Columns("HardwareVersion").HeaderText = My.Resources.RsrcfrmChannelsSettingEng.HardwareVersion
            DGRDModules.Columns("SoftwareVersion").HeaderText = My.Resources.RsrcfrmChannelsSettingEng.SoftwareVersion
            DGRDModules.Columns("SerialNumber").HeaderText = My.Resources.RsrcfrmChannelsSettingEng.SerialNumber
            DGRDModules.Columns("VendorName").HeaderText = My.Resources.RsrcfrmChannelsSettingEng.VendorName
            DGRDModules.Columns("ChannelNumber").HeaderText = My.Resources.RsrcfrmChannelsSettingEng.ChannelNumber
            DGRD.Columns("SenOwner").HeaderText = My.Resources.RsrcfrmChannelsSettingEng.SenOwner
            DGRD.Columns("SenID").HeaderText = My.Resources.RsrcfrmChannelsSettingEng.SenId
            DGRD.Columns("SenName").HeaderText = My.Resources.RsrcfrmChannelsSettingEng.SenName
            DGRD.Columns("SenType").HeaderText = My.Resources.RsrcfrmChannelsSettingEng.SenType
            DGRD.Columns("AliasName").HeaderText = My.Resources.RsrcfrmChannelsSettingEng.AliasName
            DGRD.Columns("SenValue").HeaderText = My.Resources.RsrcfrmChannelsSettingEng.SenValue
            DGRD.Columns("SenUnit").HeaderText = My.Resources.RsrcfrmChannelsSettingEng.SenUnit
            DGRD.Columns("formula").HeaderText = My.Resources.RsrcfrmChannelsSettingEng.formula


        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Mirrors setToEnglish control for control, taking strings from the Farsi resources. Keep the
    ''' two lists identical so both languages cover the same controls.
    ''' </summary>
    Private Sub setToFarsi()
        Try
            btnReadFromConfig.Text = My.Resources.RsrcfrmChannelsSettingFarsi.btnReadFromConfig
            Me.Text = My.Resources.RsrcfrmChannelsSettingFarsi.text
            GroupBox2.Text = My.Resources.RsrcfrmChannelsSettingFarsi.GroupBox2
            GroupBox1.Text = My.Resources.RsrcfrmChannelsSettingFarsi.GroupBox1
            GroupBox3.Text = My.Resources.RsrcfrmChannelsSettingFarsi.GroupBox3

            btnScan.Text = My.Resources.RsrcfrmChannelsSettingFarsi.btnScan
            btnSensorUpdate.Text = My.Resources.RsrcfrmChannelsSettingFarsi.btnSensorUpdate
            btnSensorDel.Text = My.Resources.RsrcfrmChannelsSettingFarsi.btnSensorDel
            btnNext.Text = My.Resources.RsrcfrmChannelsSettingFarsi.btnNext
            btn.Text = My.Resources.RsrcfrmChannelsSettingFarsi.btn


            Label9.Text = My.Resources.RsrcfrmChannelsSettingFarsi.Label9
            chbxManualInpit.Text = My.Resources.RsrcfrmChannelsSettingFarsi.chbxManualInpit
            Label1.Text = My.Resources.RsrcfrmChannelsSettingFarsi.Label1
            Label3.Text = My.Resources.RsrcfrmChannelsSettingFarsi.Label3
            Label2.Text = My.Resources.RsrcfrmChannelsSettingFarsi.Label2
            Label4.Text = My.Resources.RsrcfrmChannelsSettingFarsi.Label4
            Label11.Text = My.Resources.RsrcfrmChannelsSettingFarsi.Label11
            Label7.Text = My.Resources.RsrcfrmChannelsSettingFarsi.Label7
            Label8.Text = My.Resources.RsrcfrmChannelsSettingFarsi.Label8
            btnRange.Text = My.Resources.RsrcfrmChannelsSettingFarsi.btnRange
            btnAddformula.Text = My.Resources.RsrcfrmChannelsSettingFarsi.btnAddformula
            btnIitielize.Text = My.Resources.RsrcfrmChannelsSettingFarsi.btnIitielize
            btnEvaluate.Text = My.Resources.RsrcfrmChannelsSettingFarsi.btnEvaluate
            btnAddVirtual.Text = My.Resources.RsrcfrmChannelsSettingFarsi.btnAddVirtual
            Button1.Text = My.Resources.RsrcfrmChannelsSettingFarsi.Button1
            btnCancel.Text = My.Resources.RsrcfrmChannelsSettingFarsi.btnCancel
            btnScanChannelName.Text = My.Resources.RsrcfrmChannelsSettingFarsi.btnScanChannelName


            ' Same column names as in setToEnglish. A missing column stops the remaining header
            ' assignments, and the Catch hides that error.
            DGRDModules.Columns("LoggerModuleName").HeaderText = My.Resources.RsrcfrmChannelsSettingFarsi.LoggerModuleName
            DGRDModules.Columns("LoggerModuleModel").HeaderText = My.Resources.RsrcfrmChannelsSettingFarsi.LoggerModuleModel
            DGRDModules.Columns("HardwareVersion").HeaderText = My.Resources.RsrcfrmChannelsSettingFarsi.HardwareVersion
            DGRDModules.Columns("SoftwareVersion").HeaderText = My.Resources.RsrcfrmChannelsSettingFarsi.SoftwareVersion
            DGRDModules.Columns("SerialNumber").HeaderText = My.Resources.RsrcfrmChannelsSettingFarsi.SerialNumber
            DGRDModules.Columns("VendorName").HeaderText = My.Resources.RsrcfrmChannelsSettingFarsi.VendorName
            DGRDModules.Columns("ChannelNumber").HeaderText = My.Resources.RsrcfrmChannelsSettingFarsi.ChannelNumber
            DGRD.Columns("SenOwner").HeaderText = My.Resources.RsrcfrmChannelsSettingFarsi.SenOwner
            DGRD.Columns("SenID").HeaderText = My.Resources.RsrcfrmChannelsSettingFarsi.SenId
            DGRD.Columns("SenName").HeaderText = My.Resources.RsrcfrmChannelsSettingFarsi.SenName
            DGRD.Columns("SenType").HeaderText = My.Resources.RsrcfrmChannelsSettingFarsi.SenType
            DGRD.Columns("AliasName").HeaderText = My.Resources.RsrcfrmChannelsSettingFarsi.AliasName
            DGRD.Columns("SenValue").HeaderText = My.Resources.RsrcfrmChannelsSettingFarsi.SenValue
            DGRD.Columns("SenUnit").HeaderText = My.Resources.RsrcfrmChannelsSettingFarsi.SenUnit
            ' This is the last assignment, so an error here affects only the formula header.
            DGRD.Columns("formula").HeaderText = My.Resources.RsrcfrmChannelsSettingFarsi.formula


        Catch ex As Exception

        End Try


    End Sub

End Class
